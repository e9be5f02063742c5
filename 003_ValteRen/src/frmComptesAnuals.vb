''' <summary>
''' Lets the user map accounts of the current company's chart to the items of an official
''' annual-accounts template (BalOficial), per PGC model and Normal ("N") or Abbreviated ("A")
''' variant, and prints balances from that mapping. On load it fills the combos, opens mConn and
''' builds a TreeView from the template through zCarregaRecordset and zAfegirNode. Selecting a node
''' stores the matching template row in mBalançRow, which the add, remove and sign buttons then use
''' to edit BOComptes rows. zExecutarBalanç fills temporary tables in LaTemporal in ordered passes
''' (items, account details, previous year, result line, phase sums, hiding) and hands them to
''' zImprimir for a Crystal Reports viewer. mnuIncidència builds and prints a separate table that
''' lists the chart's accounts with their assignment state. mPrimeraVegada keeps the change handlers
''' from reloading while Load is still setting the controls.
''' </summary>
Public Class frmComptesAnuals
    ''' <summary>
    ''' Detail mode written back by frmComptesAnualsOpcionsImpressió: 0 hides every account detail
    ''' line (BONivell 9), 1 shows them all, 2 hides only those whose current plus previous amount
    ''' rounds to zero.
    ''' </summary>
    Public wOpcDetallComptes As Byte
    ''' <summary>
    ''' When False, zExecutarBalanç hides non-detail rows at level 4 or deeper whose current and
    ''' previous amounts both round to 0.00.
    ''' </summary>
    Public wOpcPartidesZero As Boolean
    ''' <summary>
    ''' Cleared before the options dialog opens; the dialog has to set it to True, or
    ''' zExecutarBalanç stops without computing anything.
    ''' </summary>
    Public wOpcContinuar As Boolean
    Public wOpcPantallaImpressora As Byte
    ''' <summary>
    ''' When True, zExecutarBalanç opens mConnB on LaComparada and fills every BOImportB column from
    ''' that company; when False those columns stay 0.
    ''' </summary>
    Public wOpcIncloureAnterior As Boolean 'Definit dins de frmComptesAnualsOpcionsImpressió
    Public wOpcComptabilitatAnterior As String

    ''' <summary>
    ''' Opened in Load with LaActual's read-write string before the tree is built, because selecting
    ''' the first node already queries through it; it carries all BOComptes edits, counts and
    ''' current balances, and is closed in FormClosing.
    ''' </summary>
    Private mConn As New OleDb.OleDbConnection           'Connexió amb la BBDD
    ''' <summary>
    ''' Read-only connection to the comparison company; zExecutarBalanç closes and reopens it on
    ''' every run that asks for the previous year.
    ''' </summary>
    Private mConnB As New OleDb.OleDbConnection          'Connexió amb la BBDD

    ''' <summary>
    ''' Template rows for the chosen PGC and variant, keyed on (BOPGC, BOId) so
    ''' TreeView1_AfterSelect can find a node's row from its Name.
    ''' </summary>
    Private mBalançAdapt As OleDb.OleDbDataAdapter
    Private mBalançTable As DataTable
    ''' <summary>
    ''' Row of the currently selected node; btnNou_Click and ZMostrarComptesAssignatsDePartida read
    ''' its BOId, so a node must be selected first or those calls fail and their catch blocks show
    ''' the error.
    ''' </summary>
    Private mBalançRow As DataRow

    ''' <summary>
    ''' Accounts that the template database itself assigns to the selected item, shown read-only in
    ''' dgvComptesAssigOfic.
    ''' </summary>
    Private mCOAdapt As OleDb.OleDbDataAdapter
    Private mCOTable As DataTable

    ''' <summary>
    ''' Created once and only cleared and refilled, so dgvComptesActual always stays bound to the
    ''' same DataTable instance.
    ''' </summary>
    Private mCAAdapt As New OleDb.OleDbDataAdapter
    Private mCATable As New DataTable
    
    ''' <summary>
    ''' Summand items of a selected total (phase above 1), read from BOSumes in the template
    ''' database.
    ''' </summary>
    Private mFAdapt As OleDb.OleDbDataAdapter
    Private mFTable As DataTable

    ''' <summary>
    ''' True while Load runs, so comboPGC and optNormal change events fired by setting defaults do
    ''' not rebuild the tree before mConn is open.
    ''' </summary>
    Private mPrimeraVegada As Boolean
    ''' <summary>
    ''' Upper index of Niv, giving ten slots, 0 to 9; zAfegirNode resets every slot deeper than the
    ''' level it adds up to this bound.
    ''' </summary>
    Private q As Byte = 9 'Total de nivells dins el treeview
    ''' <summary>
    ''' Niv(k) holds the index, inside its parent's Nodes collection, of the last node added at
    ''' level k, or -1 when none has been added yet under the current parent; the chain
    ''' Niv(0)..Niv(k-1) is the path zAfegirNode walks to reach a parent.
    ''' </summary>
    Private Niv(q) As Integer

    ''' <summary>
    ''' Without an argument the delete covers both variants of the PGC shown in comboPGC.
    ''' </summary>
    Private Sub mnuEsborrarTotNA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsborrarTotNA.Click
        zEsborrarAssignacions()
    End Sub

    ''' <summary>
    ''' The letter is compared with the first character of BOComBO, so only the abbreviated
    ''' variant's assignments are deleted.
    ''' </summary>
    Private Sub mnuEsborrarTotA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsborrarTotA.Click
        zEsborrarAssignacions("A")
    End Sub

    Private Sub mnuEsborrarTotN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsborrarTotN.Click
        zEsborrarAssignacions("N")
    End Sub

    ''' <summary>
    ''' Opens the shared import dialog with the accounting source already selected; the dialog does
    ''' the import.
    ''' </summary>
    Private Sub mnuImportarComptabilitat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarComptabilitat.Click
        Try
            With New frmBalOficialImportació
                .optComptabilitat.Checked = True
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one account chosen by the user to the selected template item and then reselects the new
    ''' row in the grid.
    ''' </summary>
    Private Sub btnNou_Click(sender As Object, e As EventArgs) Handles btnNou.Click
        Dim mComCodi As String
        Dim mCompteBO As New clsGwBOCompte

        Try
            ' An empty code means the picker was left without a choice, and nothing is created.
            mComCodi = modValteRen.TriaCompte("")
            If mComCodi <> "" Then
                With mCompteBO
                    .BOComPGC = comboPGC.Text
                    ' Links the new row to the item currently selected in the tree through
                    ' mBalançRow.
                    .BOComBO = mBalançRow("BOId")
                    .BOComCom = mComCodi
                    ' New links start without a sign, so the account's whole debit minus credit
                    ' balance counts for the item until btnSigne changes it.
                    .BOComSigne = ""
                    ' CrearNouRegistre returns the new BOComId; 0 means no row was written, so the
                    ' grid is not refreshed.
                    Dim mIdass As Long = .CrearNouRegistre(modValteRen.LaActual, mConn)
                    If mIdass <> 0 Then
                        ZMostrarComptesAssignatsDePartida(mIdass)
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the link shown in the grid's current row; with no current row it does nothing.
    ''' </summary>
    Private Sub btnTreure_Click(sender As Object, e As EventArgs) Handles btnTreure.Click
        Dim mCompteBO As New clsGwBOCompte

        Try
            If Not IsNothing(dgvComptesActual.CurrentRow) Then
                With mCompteBO
                    ' NullToZero turns an empty Id cell into 0 before Eliminar is called.
                    .BOComId = NullToZero(dgvComptesActual.CurrentRow.Cells("BOComId").Value)
                    .BOComBO = dgvComptesActual.CurrentRow.Cells("BOComBO").Value
                    ' The grid is reloaded only when Eliminar reports success; no row is
                    ' reselected because the deleted one is gone.
                    If .Eliminar(modValteRen.LaActual, mConn) Then
                        ZMostrarComptesAssignatsDePartida()
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Cycles the sign of the selected link through three states: empty becomes "+", "+" becomes
    ''' "-", "-" becomes empty again; any other stored value also becomes "+".
    ''' </summary>
    Private Sub btnSigne_Click(sender As Object, e As EventArgs) Handles btnSigne.Click
        Dim mCompteBO As New clsGwBOCompte

        Try
            If Not IsNothing(dgvComptesActual.CurrentRow) Then
                With mCompteBO
                    .BOComId = NullToZero(dgvComptesActual.CurrentRow.Cells("BOComId").Value)
                    ' Appending "" turns a DBNull cell into an empty string, so the Select Case
                    ' below never sees DBNull.
                    .BOComBO = dgvComptesActual.CurrentRow.Cells("BOComBO").Value & ""
                    .BOComPGC = dgvComptesActual.CurrentRow.Cells("BOComPGC").Value & ""
                    .BOComCom = dgvComptesActual.CurrentRow.Cells("BOComCom").Value & ""
                    ' In zExecutarBalanç a "+" link keeps only a positive balance and a "-" link
                    ' only a negative one; for example debit 100 and credit 300 give -200, which
                    ' "+" turns into 0 and "-" keeps.
                    Select Case dgvComptesActual.CurrentRow.Cells("BOComSigne").Value & ""
                        Case "+"
                            .BOComSigne = "-"
                        Case "-"
                            .BOComSigne = ""
                        Case Else
                            .BOComSigne = "+"
                    End Select
                    ' After saving, the grid is reloaded and the same row, found by BOComId, is
                    ' made current again.
                    If .Desar(modValteRen.LaActual, mConn) Then
                        ZMostrarComptesAssignatsDePartida(.BOComId)
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the import dialog on the official-model source, warning first when the chart has no
    ''' two-digit level.
    ''' </summary>
    Private Sub mnuImportarModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportarModel.Click
        Dim mTxtMiss As String
        Try
            ' Because of And, the warning appears only when neither the first nor the second level
            ' of LaActual.Nivells has length 2; it is informative only and the import dialog still
            ' opens.
            If LaActual.Nivells(0) <> 2 And LaActual.Nivells(1) <> 2 Then
                mTxtMiss = Trad(111, "ATENCIÓ!!", False) & fCR(2)
                mTxtMiss &= Trad(1038.402, "Al vostre Pla de Comptes no hi ha definits els comptes generals a 2 dígits", False) & fCR(1)
                mTxtMiss &= Trad(1038.403, "mentre que a la plantilla oficial del balanç n'hi figuren alguns.", False) & fCR(1)
                mTxtMiss &= Trad(1038.404, "Seria convenient abans de res, habilitar-los al vostre Pla de Comptes, cosa", False) & fCR(1)
                mTxtMiss &= Trad(1038.405, "que podeu fer automàticament a través de:", False) & fCR(2)
                mTxtMiss &= Space(10) & Trad(1038.406, "Menú General / 'Pla de Comptes'/ 'Utilitats'", False)
                MsgBox(mTxtMiss, MsgBoxStyle.Information)
            End If

            ' The dialog opens whether or not the warning was shown.
            With New frmBalOficialImportació
                .optOrigenModelOficial.Checked = True
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the template itself (items and their official assignments) for the selected PGC in a
    ''' non-modal report viewer.
    ''' </summary>
    Private Sub mnuPlatillaOficial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlatillaOficial.Click
        Dim mFrmVwr As New frmCrViewer(), mTableLogonInf As New CrystalDecisions.Shared.TableLogOnInfo(), mConnInf As New CrystalDecisions.Shared.ConnectionInfo()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The .rpt file is loaded from the application's startup folder.
            mFrmVwr.mCryRpt.Load(Application.StartupPath & "\BalOficialPlantilla.rpt")
            'Change VS204 DB connection
            With mConnInf
                .DatabaseName = GwMissatges.Camí
            End With
            ' Each table of the report is pointed at the database path in GwMissatges.Camí, so the
            ' report reads the template database rather than whatever path was stored in the .rpt.
            For Each mTable As CrystalDecisions.CrystalReports.Engine.Table In mFrmVwr.mCryRpt.Database.Tables
                mTableLogonInf = mTable.LogOnInfo
                mTableLogonInf.ConnectionInfo = mConnInf
                mTable.ApplyLogOnInfo(mTableLogonInf)
            Next

            ' pDetallat is always True here, so the template report is requested with its detail.
            PasParamCR(mFrmVwr.mCryRpt, "pPGC", comboPGC.Text)
            PasParamCR(mFrmVwr.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mFrmVwr.mCryRpt, "pDetallat", True)


            With mFrmVwr.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mFrmVwr.mCryRpt
                .Refresh()
            End With
            With mFrmVwr
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With
            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
        End Try
    End Sub

    ''' <summary>
    ''' Builds a temporary table listing the company's accounts with their assignment state for the
    ''' chosen PGC and variant, collapses groups that share one state and prints it.
    ''' </summary>
    Private Sub mnuIncidència_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncidència.Click
        Dim xSql As String
        Dim xOK As Boolean
        Dim xMare As String = ""       'Codi del compte mare de tots els que tenen mateixa Situació
        Dim xMareAnterior As String = ""
        Dim mConnRO As OleDb.OleDbConnection = Nothing

        ' The button is disabled for the whole run so a second click cannot start a parallel
        ' rebuild of the same temporary table; every exit path enables it again.
        Me.Cursor = Cursors.WaitCursor 'Esperar...sisplau
        btnIncidència.Enabled = False

        Dim xComCodi As String              'Codi de compte generat al Pla de Comptes
        Dim xBOComCom As String           'Codi de compte del compte lligat dins BOComptes.
        Dim xLen As Integer                 'Longitud de xBOComCom
        Dim xBOComCom_Found As String       'Codi de compte que es retorna de la BBDD
        Dim xContaRegAfectats As Long

        Dim xSes() As DataRow
        Dim i As Integer

        Dim mDA As OleDb.OleDbDataAdapter
        Dim mTab As DataTable

            Dim cDA As OleDb.OleDbDataAdapter
            Dim cTab As DataTable

        Dim bDA As OleDb.OleDbDataAdapter
        Dim bTab As DataTable

            Dim rDA As OleDb.OleDbDataAdapter
            Dim rTab As DataTable

            Dim rRow As DataRow

            Dim rCols(0) As DataColumn
            Dim mComDescripció As String
            Dim mComSaldo As Double

        Dim mFrmVwr As frmCrViewer
            Dim mTableLogonInf As CrystalDecisions.Shared.TableLogOnInfos
            Dim mTableLogonI As CrystalDecisions.Shared.TableLogOnInfo
            Dim mConnInf As CrystalDecisions.Shared.ConnectionInfo

        Try
            '#######################################################################
            '--    Crear taula temporal mBalanÇIncidencia (o esborrar els regs)  --
            '#######################################################################
            xOK = False
            lblProcésEnCurs.Text = "crear Tmp"
            lblProcésEnCurs.Refresh()

            ' The temporary database is created only if missing; the incidence table is then
            ' prepared, and any failure leaves xOK False.
            If LaTemporal.CreaDbTemporal Then               'Crea el dbTemporal si no existeix
                xOK = LaTemporal.BalOficialIncidència_BuidariObrir
            End If

            ' Without the temporary table nothing else can run, so the cursor and the button are
            ' restored before leaving.
            If Not xOK Then 'No ha estat possible inicialitzar-la 
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                btnIncidència.Enabled = True
                Exit Sub
            End If

            '#####################################################################
            '--    Obrir connexió BBDD treball -> PGC                           --
            '#####################################################################
            mConnRO = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            ' The company's chart is read through a read-only connection opened only for this run
            ' and closed at the end or in the catch block.
            mConnRO.Open()

            '#######################################################################
            '--    Obrir Pla de Comptes ordenat PER REVÉS   (mDa/mTab)              --
            '#######################################################################
            lblProcésEnCurs.Text = "Obrir Pla de Comptes"
            lblProcésEnCurs.Refresh()
            ' Descending order puts every code right before its shorter prefixes, for example
            ' "4300001", then "430", then "43", which the loop below uses to tell leaves from
            ' parents.
            xSql = "Select * from Comptes Order by ComCodi DESC"
            mDA = New OleDb.OleDbDataAdapter(xSql, mConnRO)
            mTab = New DataTable
            mDA.Fill(mTab)

            '#######################################################################
            '--    Carrega el DataTable mBalanÇIncidencia TEMPORAL pq inclogui com   --
            '--    a registres tots els comptes del Pla de Comptes                  --
            '#######################################################################
            lblProcésEnCurs.Text = "Obrir BalOficialIncidència"
            lblProcésEnCurs.Refresh()
            xSql = "Select * From BalOficialIncidència Order by BOInCompte"
            ' "@" marks that no code has been seen yet, so the first row, which has no predecessor
            ' to compare with, is always added.
            xMareAnterior = "@"
            ' Only accounts without sub-accounts are added: a code that is a prefix of the code
            ' just before it is a parent and is skipped.
            For Each mRow In mTab.Rows
                xMare = mRow("ComCodi")
                lblProcésEnCurs.Text = "Obrir BalOficialIncidència - " & xMare
                lblProcésEnCurs.Refresh()
                ' Example: rows "4300001", "430", "43", "4200001" add "4300001", skip "430"
                ' (prefix of "4300001") and "43" (prefix of "430"), then add "4200001".
                If xMareAnterior = "@" Then 'Primer registre
                    LaTemporal.BalOficialIncidència_AddRecord(xMare, "", "", 0, 0, 0, 0, "")
                Else 'Altres registres 
                    If Not xMareAnterior.StartsWith(xMare) Then LaTemporal.BalOficialIncidència_AddRecord(xMare, "", "", 0, 0, 0, 0, "")
                End If
                ' The previous code is updated even when the current one was skipped, so a chain
                ' of ancestors is skipped level by level.
                xMareAnterior = xMare
            Next

            LaTemporal.BalOficialIncidència_Refrescar()

            '#######################################################################
            '--    Tornar a carregar el Pla de Comptes ordenat   (mDA/mTab)        --
            '#######################################################################
            xSql = "Select * from Comptes Order by ComCodi"
            ' The chart is read again in ascending order; mTab is reused later with ComCodi as
            ' primary key to look up descriptions and balances.
            mDA = New OleDb.OleDbDataAdapter(xSql, mConnRO)
            mTab.Clear()
            mDA.Fill(mTab)       'Carrega dades de la consulta a la taula table

            '#######################################################################
            '--    Acumular la Situació a les partides mare: (#) assignats, (*) no  --
            '#######################################################################
            xComCodi = ""
            ' Links of the selected PGC whose item Id starts with "N" or "A" according to the
            ' chosen variant.
            xSql = "Select * from BOComptes Where BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "' And Left(BOComBO,1) = " &
                                        IIf(optNormal.Checked, "'N'", "'A'")

            bDA = New OleDb.OleDbDataAdapter(xSql, mConnRO)
            bTab = New DataTable
            bDA.Fill(bTab)

            ' Marks each leaf covered by an assigned code: "A" the first time, "R" when a second
            ' link also covers it.
            For Each bRow As DataRow In bTab.Rows
                'Cerca en mTab de la partida específica.
                xComCodi = bRow("BOComCom") & ""
                xBOComCom = ""

                lblProcésEnCurs.Text = "Marcar presents - " & xComCodi
                lblProcésEnCurs.Refresh()

                ' ExecuteScalar returns the first BOInCompte that starts with the assigned code,
                ' or nothing when no leaf matches.
                xSql = "Select BOInCompte From BalOficialIncidència Where Left(BOInCompte," & Len(xComCodi) & ") = '" & xComCodi & "'"

                Dim cmd As New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                xBOComCom_Found = cmd.ExecuteScalar & ""
                ' No matching leaf: the assigned code is not in the leaf list built above, so it
                ' is added as its own row and appears in the report.
                If xBOComCom_Found = "" Then 'No troba res.
                    LaTemporal.BalOficialIncidència_AddRecord(xComCodi, "", "", 0, 0, 0, 0, "")
                ElseIf xBOComCom_Found = xComCodi Then 'Troba la partida 
                    ' The code is itself a leaf; an empty situation becomes "A" and any existing
                    ' one becomes "R", so a leaf linked twice ends as "R".
                    xSql = "UPDATE BalOficialIncidència SET BOInSituació = IIf(BOInSituació & '' = '', 'A', 'R') Where BOInCompte = '" & xComCodi & "'"
                    cmd = New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                    xContaRegAfectats = cmd.ExecuteNonQuery
                Else 'No és la mateixa partida sino una que comença amb aquest codi. 
                    ' The code is a parent: every leaf beginning with it is marked, e.g. linking
                    ' "430" marks "4300001" and "4300002" as "A", and an extra link on "4300001"
                    ' turns that leaf into "R".
                    xSql = "UPDATE BalOficialIncidència SET BOInSituació = IIf(BOInSituació & '' = '', 'A', 'R') Where Left(BOInCompte, " & Len(xComCodi) & ") = '" & xComCodi & "'"
                    cmd = New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                    xContaRegAfectats = cmd.ExecuteNonQuery()
                End If
            Next
            '#######################################################################
            '--    Comprimir estructura de comptes mare a tots els nivells          --
            '#######################################################################
            Dim cTab_Aux As New DataTable 'Llençar consulta que retorni dos camps ->  (xMare + SituaciO (A,R,ER))
            Dim cDA_Aux As New OleDb.OleDbDataAdapter

            Dim cTab_Aux_Det As New DataTable 'Llençar consulta que retorni dos camps ->  (xMare + Quants Germans)
            Dim cDA_Aux_Det As New OleDb.OleDbDataAdapter

            ' Walks the chart levels from the second-to-last down to the first, using each level's
            ' code length to collapse groups whose leaves all share one situation.
            For i = LaActual.Nivells.Count - 2 To 0 Step -1 'Nivells a processar. Zero-based's.
                LaTemporal.BalOficialIncidència_Refrescar()

                lblProcésEnCurs.Text = "Comprimir iguals (" & i & ") "
                lblProcésEnCurs.Refresh()
                '--    Analisis / Resums dels compte mare de l'últim nivell resumit amb DETALL de SITUACIÓ   --
                xSql = "Select Left(BOInCompte," & LaActual.Nivells(i) & ") as xMare, BOInSituació, Count(BOInCompte) as xQuants" _
                    & " From BalOficialIncidència" _
                    & " Group by Left(BOInCompte," & LaActual.Nivells(i) & "), BOInSituació"
                ' Per prefix of the level's length, one row for each distinct situation present
                ' under it, with its count.
                cTab_Aux.Clear()
                cDA_Aux = New OleDb.OleDbDataAdapter(xSql, LaTemporal.Connexió)
                cDA_Aux.Fill(cTab_Aux)

                '--    Analisis / Resums dels compte mare de l'últim nivell resumit SENSE DETALL de SITUACIÓ   --
                xSql = "Select Left(BOInCompte," & LaActual.Nivells(i) & ") as xMare, Count(BOInCompte) as xQuants" _
                    & " From BalOficialIncidència" _
                    & " Group by Left(BOInCompte," & LaActual.Nivells(i) & ")"
                ' Per prefix of the level's length, one row in total, used to visit each prefix
                ' once.
                cTab_Aux_Det.Clear()
                cDA_Aux_Det = New OleDb.OleDbDataAdapter(xSql, LaTemporal.Connexió)
                cDA_Aux_Det.Fill(cTab_Aux_Det)
                '---------------------
                '--    Bucle X MARE   -OUVRIR--
                '-------------------
                For Each cRow As DataRow In cTab_Aux_Det.Rows
                    lblProcésEnCurs.Text = "Comprimir iguals (" & i & ") " & cRow("xMare")
                    lblProcésEnCurs.Refresh()

                    'Extreure els germans d'aquest nivell
                    xSes = cTab_Aux.Select("xMare = '" & cRow("xMare") & "'")

                    ' One situation row means every row under the prefix has the same state; they
                    ' are replaced by a single row for the prefix, e.g. with levels of length 3
                    ' and 4, if all rows under "4300" are "A" they become one "4300" row, and the
                    ' next pass may fold it into "430".
                    If xSes.Count = 1 Then ' Només existeix un únic compte per aquest compte mare (degut a la supressió dels buits) 
                        ' All rows starting with the prefix are deleted before the summary row is
                        ' inserted, so the prefix ends with exactly one row.
                        xSql = "Delete From BalOficialIncidència Where Left(BOInCompte," & LaActual.Nivells(i) & ") = '" & cRow("xMare") & "'"
                        Dim cmd = New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                        xContaRegAfectats = cmd.ExecuteNonQuery

                        ' The summary row keeps only the code and the shared situation; its
                        ' description and balance are filled in by the step below.
                        xSql = "Insert Into BalOficialIncidència (BOInCompte, BOInSituació) Values ('" & cRow("xMare") & "' , '" & xSes(0).Item("BOInSituació") & "')"
                        cmd = New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                        xContaRegAfectats = cmd.ExecuteNonQuery
                    End If
                Next
                '---------------------
                '--    Bucle X MARE   -TANCAR--
                '------------------- 

            Next

            cDA_Aux.Dispose()
            cTab_Aux.Dispose()
            cDA_Aux_Det.Dispose()
            cTab_Aux_Det.Dispose()

            ' The table is reloaded after the collapsing so the loop below walks the rows as they
            ' now stand in the database.
            LaTemporal.BalOficialIncidència_Refrescar()

            '#######################################################################
            '--    Crear BalOficialIncidènciaTable  tots els registres  ANOTANT     --
            '--            Descripció i SALDOS sobre el Pla de Cpm         			--
            '#######################################################################
            lblProcésEnCurs.Text = "Anotar descripc. / saldos "
            lblProcésEnCurs.Refresh()
            ' A primary key on ComCodi lets Rows.Find locate each code in the ascending chart
            ' table.
            rCols(0) = mTab.Columns("ComCodi")
            mTab.PrimaryKey = rCols
            mComDescripció = ""
            mComSaldo = 0

            ' Codes not found in the chart, such as assigned codes added earlier, are left without
            ' description and balance.
            For Each LaTemporal.BalOficialIncidènciaRow In LaTemporal.BalOficialIncidènciaTable.Rows
                lblProcésEnCurs.Text = "Anotar descripc. / saldos " & LaTemporal.BalOficialIncidènciaRow("BOInCompte")
                lblProcésEnCurs.Refresh()

                rRow = mTab.Rows.Find(LaTemporal.BalOficialIncidènciaRow("BOInCompte"))
                If Not IsNothing(rRow) Then
                    mComDescripció = rRow("ComDescripció")
                    ' An empty description is stored as "*".
                    If mComDescripció = "" Then mComDescripció = "*"
                    ' The balance is period 13's debit minus credit rounded to cents, e.g. 1200.50
                    ' debit and 200.25 credit give 1000.25; missing values count as 0.
                    mComSaldo = Math.Round(NullToZero(rRow("ComDeure13")) - NullToZero(rRow("ComHaver13")), 2)
                    xSql = "Update BalOficialIncidència SET BOInDescripció = " & aSqlString(mComDescripció, False) _
                            & ", BOInSaldo      = " & aSqlPunt(mComSaldo) _
                            & " Where BOInCompte = '" & LaTemporal.BalOficialIncidènciaRow("BOInCompte") & "'"
                    Dim cmd = New OleDb.OleDbCommand(xSql, LaTemporal.Connexió)
                    xContaRegAfectats = cmd.ExecuteNonQuery
                End If
            Next
            ' The update statements already wrote through LaTemporal.Connexió; the adapter is
            ' flushed before the table, adapter and connection are released.
            LaTemporal.BalOficialIncidènciaAdapter.Update(LaTemporal.BalOficialIncidènciaTable)
            LaTemporal.BalOficialIncidènciaTable.AcceptChanges()
            LaTemporal.BalOficialIncidènciaAdapter.Dispose()
            LaTemporal.BalOficialIncidènciaTable.Dispose()

            ' The temporary database is closed before the report opens it through its own path.
            LaTemporal.TancarConnexió()
            mTab.Dispose()
            mDA.Dispose()
            mConnRO.Close()

            '#######################################################################
            '--    Imprimir taula temporal BalançIncidencia                          --
            '#######################################################################
            lblProcésEnCurs.Text = "Imprimir"
            lblProcésEnCurs.Refresh()

            ' A fresh viewer and log-on objects are created for each run, so each click opens its
            ' own report window.
            mFrmVwr = New frmCrViewer
            mTableLogonInf = New CrystalDecisions.Shared.TableLogOnInfos()
            mTableLogonI = New CrystalDecisions.Shared.TableLogOnInfo()
            mConnInf = New CrystalDecisions.Shared.ConnectionInfo()

            ' The incidence report reads the temporary database at LaTemporal.Camí, not the
            ' company database.
            mFrmVwr.mCryRpt.Load(Application.StartupPath & "\BalOficialIncid.rpt")

            With mConnInf
                .DatabaseName = LaTemporal.Camí
            End With
            For Each mTable As CrystalDecisions.CrystalReports.Engine.Table In mFrmVwr.mCryRpt.Database.Tables
                mTableLogonI = mTable.LogOnInfo
                mTableLogonI.ConnectionInfo = mConnInf
                mTable.ApplyLogOnInfo(mTableLogonI)
            Next

            ' The structure caption joins the PGC text with the caption of the chosen variant
            ' option.
            PasParamCR(mFrmVwr.mCryRpt, "pEstructura", comboPGC.Text & " " &
                       IIf(optNormal.Checked, optNormal.Text, optAbreujat.Text))
            PasParamCR(mFrmVwr.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(mFrmVwr.mCryRpt, "pNomEmpresa", LaActual.Nom)

            With mFrmVwr.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mFrmVwr.mCryRpt
                .Refresh()
            End With
            With mFrmVwr
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With

            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
            btnIncidència.Enabled = True

        Catch ex As Exception
            ' The stage text in lblProcésEnCurs is included in the message so the failing step can
            ' be identified.
            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
            btnIncidència.Enabled = True
            If Not IsNothing(mConnRO) Then mConnRO.Close()

            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & lblProcésEnCurs.Text & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The button and the menu item run the same procedure.
    ''' </summary>
    Private Sub btnIncidència_Click(sender As Object, e As EventArgs) Handles btnIncidència.Click
        mnuIncidència_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Saves the window geometry, unchecks this form's entry in the general menu and closes both
    ''' connections.
    ''' </summary>
    Private Sub frmComptesAnuals_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        ' The general menu's item is unchecked when this window closes.
        pbfrmMenúGeneral.mnuLlistatsComptesAnualsOficials.Checked = False
        mConn.Close()
        ' mConnB is only opened when a previous-year comparison was requested, so it is closed
        ' only when open.
        If mConnB.State <> ConnectionState.Closed Then mConnB.Close()
    End Sub

    ''' <summary>
    ''' Restores the window, translates texts, fills the PGC and period combos, opens mConn and
    ''' builds the tree; the order matters because building the tree selects a node that queries
    ''' through mConn.
    ''' </summary>
    Private Sub frmComptesAnuals_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        mPrimeraVegada = True

        Try
            '--------------------------------------------------------------------
            '--    Restaurar posició i dimensió de la finestra del formulari   --
            '--            Valors per defecte en iniciar per primera volta     --
            '--------------------------------------------------------------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            ' Each FormSetting call gets the form name and the numbers used when no stored value
            ' exists; left and top are passed three quarters of the screen extent.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 800, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)
            grpComptesActual.Width = SplitContainer2.Panel1.Width
            grpFòrmula.Left = 0
            grpFòrmula.Width = SplitContainer2.Width

            ' The three panels stay hidden until a node of a matching phase is selected.
            grpComptesActual.Visible = False
            grpComptesOficials.Visible = False
            grpFòrmula.Visible = False

            ' Trad receives the Tag as key and the current text, which is used as the fallback.
            Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Menu texts are translated three levels deep; separators are recognised by their name
            ' prefix and not searched for sub-items.
            For Each mMnuOpcio As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mMnuOpcio.Tag) Then mMnuOpcio.Text = Trad(mMnuOpcio.Tag, mMnuOpcio.Text, True)
                If mMnuOpcio.HasDropDownItems Then
                    For Each mSubMnu In mMnuOpcio.DropDownItems
                        If Not IsNothing(mSubMnu.Tag) Then mSubMnu.Text = Trad(mSubMnu.Tag, mSubMnu.Text, True)
                        If Strings.Left(mSubMnu.Name, 18) <> "ToolStripSeparator" Then
                            If mSubMnu.HasDropDownItems Then
                                For Each mMnuOpc As ToolStripMenuItem In mSubMnu.DropDownItems
                                    If Not IsNothing(mMnuOpc.Tag) Then mMnuOpc.Text = Trad(mMnuOpc.Tag, mMnuOpc.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Form controls are translated, and for controls whose name starts with "grp" their
            ' direct children too; deeper nesting is not reached by this loop.
            For Each mOpcioForm As Object In Me.Controls
                If mOpcioForm.tag <> "" Then mOpcioForm.text = Trad(mOpcioForm.tag, mOpcioForm.text, False)
                If LCase(Strings.Left(mOpcioForm.name, 3)) = "grp" Then
                    For Each mOpcioF In mOpcioForm.Controls
                        If mOpcioF.tag <> "" Then mOpcioF.text = Trad(mOpcioF.tag, mOpcioF.text, False)
                    Next
                End If
            Next

            ' The three group boxes and three buttons are translated explicitly as well.
            grpComptesActual.Text = Trad(grpComptesActual.Tag, grpComptesActual.Text, False)
            grpComptesOficials.Text = Trad(grpComptesOficials.Tag, grpComptesOficials.Text, False)
            grpFòrmula.Text = Trad(grpFòrmula.Tag, grpFòrmula.Text, False)
            btnNou.Text = Trad(btnNou.Tag, btnNou.Text, False)
            btnTreure.Text = Trad(btnTreure.Tag, btnTreure.Text, False)
            btnSigne.Text = Trad(btnSigne.Tag, btnSigne.Text, False)

            '--------------------------------------------------------------------
            '--    Carregar comboBox amb les diferents versions PGC            --
            '--------------------------------------------------------------------
            comboPGC.Items.Clear()
            ' comboPGC lists the models in pbPlaGenCompModels; the text below is set directly, so
            ' a PGC outside that list still appears.
            For Each mPGCArray In pbPlaGenCompModels
                comboPGC.Items.Add(mPGCArray)
            Next
            ' "2008PYME" is used when the company has no PGC stored.
            If LaActual.PGC = "" Then
                comboPGC.Text = "2008PYME"
            Else 'El que sigui que sigui
                comboPGC.Text = LaActual.PGC
            End If
            '--------------------------------------------------------------------
            '--    Entrar estructura en record                                 --
            '--------------------------------------------------------------------
            Select Case comboPGC.Text
                ' Sets which variants each model allows: "2008PYME" forces Abbreviated and
                ' "2013FUND" forces Normal; other values leave the options as they are.
                ' comboPGC_SelectedIndexChanged repeats these rules and both must stay the same.
                Case "1990", "2008"
                    optNormal.Enabled = True
                    optAbreujat.Enabled = True
                Case "2008PYME"
                    optNormal.Enabled = False
                    optAbreujat.Enabled = True
                    optAbreujat.Checked = True
                Case "2013FUND"
                    optNormal.Enabled = True
                    optAbreujat.Enabled = False
                    optNormal.Checked = True
            End Select
            '
            comboPeriode.Items.Clear()
            ' Fourteen entries, 0 to 13, each "n - name"; later code reads the number from the
            ' first two characters and the name from the fifth character on.
            For xMes = 0 To 13 'mesos exercici PLUS2 tancament
                comboPeriode.Items.Add(xMes & " - " & UCase(LaActual.Periodes(xMes)))
            Next
            ' Index 12 selects period 12 by default.
            comboPeriode.SelectedIndex = 12

            ' mConn must be open before zCarregaRecordset, because it selects the first node and
            ' ZMostrarComptesAssignatsDePartida runs through mConn.
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()

            '--------------------------------------------------------------------
            '--    Comprovar si hi han registres de BOComptes                  --
            '--------------------------------------------------------------------
            zCarregaRecordset()
            '
            mPrimeraVegada = False

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the template items for the current PGC and variant into mBalançTable and rebuilds
    ''' TreeView1 from them, then shows the first root.
    ''' </summary>
    Private Sub zCarregaRecordset()
        Dim xSQL As String
        Dim byteNivell As Byte, byteVell As Byte
        Dim tn As TreeNode

        Dim rCols(1) As DataColumn

        Try
            ' BOCodiRegMerc is characters 3 to 8 of BOId for the 1990 model and BOPartida
            ' otherwise; the description adds BOPrefix and uses the CA column for the "CA" and
            ' "AN" languages and the ES column for the rest.
            xSQL = "Select *, " _
                & "IIf(BOPGC='1990',Mid(BOId,3,6),BOPartida) as BOCodiRegMerc, " _
                & "LTrim(BOPrefix & ' ' & " _
                & IIf(LaActual.Idioma = "CA" Or LaActual.Idioma = "AN", "BODescripcióCA", "BODescripcióES") _
                & ") As BODescripció " _
                & "From BalOficial " _
                & "Where BOPGC='" & Replace(comboPGC.Text, "'", "''") & "' " _
                & "And Left(BOId,1) = " _
                & IIf(optNormal.Checked, "'N'", "'A'") _
                & " Order by BOOrdre"
            ' The template comes from GwMissatges.Conexió, a database other than the company one
            ' in mConn.
            mBalançAdapt = New OleDb.OleDbDataAdapter(xSQL, GwMissatges.Conexió)
            '-- Carrega dades de la consulta en el datatable 
            ' 
            mBalançTable = New DataTable
            ' Only the first character of BOId selects the variant, and BOOrdre gives the order in
            ' which parents come before their children.
            mBalançTable.Clear()
            mBalançAdapt.Fill(mBalançTable)
            '--------------------------------------
            ' Definició PK
            '------------------------------------- 
            rCols(0) = mBalançTable.Columns("BOPGC")
            ' The key (BOPGC, BOId) is what TreeView1_AfterSelect searches with.
            rCols(1) = mBalançTable.Columns("BOId")
            mBalançTable.PrimaryKey = rCols
            '--------------------------------------
            ' Carrega dades del dattable en el TreeView
            '------------------------------------- 
            tn = New TreeNode()
            ' byteVell is never assigned and stays 0, so this loop sets only Niv(0) to -1, making
            ' the first root get index 0; zAfegirNode then resets deeper levels itself.
            For byteNivell = 0 To byteVell
                Niv(byteNivell) = -1
            Next

            ' Starts at -1 so a first row at level 0 needs no placeholder.
            Dim byteNivellAnterior As Integer = -1
            TreeView1.Nodes.Clear()

            ' Rows must arrive parent first; each level-n row is attached under the last node
            ' added at level n-1.
            For Each mRow As DataRow In mBalançTable.Rows
                byteNivell = mRow("BONivell")
                ' When a row skips levels, blank nodes are added for each missing level so the
                ' path in Niv exists; e.g. previous level 1 and a row at level 3 add one blank
                ' level-2 node first.
                Do While byteNivell > byteNivellAnterior + 1
                    '    afegir comptes nous companys que cal definir al pla de comptes intermig -quins són ?-
                    tn = New TreeNode
                    tn.Name = ""
                    tn.Tag = ""
                    tn.Text = ""
                    zAfegirNode(byteNivellAnterior + 1, tn)
                    byteNivellAnterior += 1
                Loop
                ' The row's own level becomes the reference for the next row, also when it is
                ' shallower than the previous one.
                byteNivellAnterior = byteNivell
                tn = New TreeNode
                ' Name holds BOId for the lookup in AfterSelect; blank placeholders have an empty
                ' Name and find no row.
                tn.Name = mRow("BOId")
                tn.Tag = mRow("BOFase")
                tn.Text = mRow("BOCodiRegMerc") & " - " & mRow("BODescripció")
                zAfegirNode(byteNivell, tn)
            Next

            ' Every root is expanded fully so the whole template is visible.
            For Each tn In TreeView1.Nodes
                tn.ExpandAll()
            Next

            ' Only the first root is selected, and the handler is called directly so the panels
            ' are filled for it straight after a reload.
            For Each tn In TreeView1.Nodes
                TreeView1.SelectedNode = tn
                TreeView1_AfterSelect(Nothing, Nothing)
                Exit For
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a node at level l under the last node added at level l-1, using Niv as the path and
    ''' updating it.
    ''' </summary>
    Private Sub zAfegirNode(ByVal l As Integer, ByVal tn As TreeNode)
        Try
            ' Each branch increments Niv(l), resets every deeper slot to -1, then adds under
            ' Nodes(Niv(0))...(Niv(l-1)); e.g. a root gives Niv(0)=0, two level-1 nodes give
            ' Niv(1)=0 then 1, and a level-2 node then goes under Nodes(0).Nodes(1).
            If l = 0 Then
                tn.BackColor = Color.LightSalmon
                Niv(0) += 1
                ' Deeper slots are reset so the next child at level l+1 starts at index 0 under
                ' this new node.
                For i = 1 To q
                    Niv(i) = -1
                Next
                TreeView1.Nodes.Add(tn)
            ElseIf l = 1 Then
                tn.BackColor = Color.Lavender
                Niv(1) += 1
                For i = 2 To q
                    Niv(i) = -1
                Next
                TreeView1.Nodes(Niv(0)).Nodes.Add(tn)
            ElseIf l = 2 Then
                Niv(2) += 1
                For i = 3 To q
                    Niv(i) = -1
                Next
                TreeView1.Nodes(Niv(0)).Nodes(Niv(1)).Nodes.Add(tn)
            ElseIf l = 3 Then
                For i = 4 To q
                    Niv(i) = -1
                Next
                Niv(3) += 1
                TreeView1.Nodes(Niv(0)).Nodes(Niv(1)).Nodes(Niv(2)).Nodes.Add(tn)
            ElseIf l = 4 Then
                For i = 5 To q
                    Niv(i) = -1
                Next
                Niv(4) += 1
                TreeView1.Nodes(Niv(0)).Nodes(Niv(1)).Nodes(Niv(2)).Nodes(Niv(3)).Nodes.Add(tn)
            ElseIf l = 5 Then
                For i = 6 To q
                    Niv(i) = -1
                Next
                Niv(5) += 1
                TreeView1.Nodes(Niv(0)).Nodes(Niv(1)).Nodes(Niv(2)).Nodes(Niv(3)).Nodes(Niv(4)).Nodes.Add(tn)
            ElseIf l = 6 Then
                For i = 7 To q
                    Niv(i) = -1
                Next
                Niv(6) += 1
                TreeView1.Nodes(Niv(0)).Nodes(Niv(1)).Nodes(Niv(2)).Nodes(Niv(3)).Nodes(Niv(4)).Nodes(Niv(5)).Nodes.Add(tn)
            Else
                ' Only levels 0 to 6 have a branch; a deeper level shows a message and the node is
                ' not added.
                MsgBox("Error " & tn.Text)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' After Load, picking another PGC applies that model's allowed variants and rebuilds the tree.
    ''' </summary>
    Private Sub comboPGC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboPGC.SelectedIndexChanged
        Try
            If Not mPrimeraVegada Then
                Select Case comboPGC.Text
                    Case "1990", "2008"
                        optNormal.Enabled = True
                        optAbreujat.Enabled = True
                    Case "2008PYME"
                        optNormal.Enabled = False
                        optAbreujat.Enabled = True
                        optAbreujat.Checked = True
                    Case "2013FUND"
                        optNormal.Enabled = True
                        optAbreujat.Enabled = False
                        optNormal.Checked = True
                End Select
                ' zCarregaRecordset also resets TreeView1 and selects the first root.
                zCarregaRecordset()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the option is checked and when it is unchecked, so every
    ''' switch between Normal and Abbreviated reloads the tree.
    ''' </summary>
    Private Sub optNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNormal.CheckedChanged
        If Not mPrimeraVegada Then zCarregaRecordset()
    End Sub

    ''' <summary>
    ''' Shows the panels that fit the selected item: assigned accounts for phase 1 items and the
    ''' summand list for totals with a phase above 1.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim mContainer(1) As String

        Try
            ' Panels are hidden first so an item that matches neither case, or a blank
            ' placeholder, shows nothing.
            grpComptesActual.Visible = False
            grpComptesOficials.Visible = False
            grpFòrmula.Visible = False

            mContainer(0) = comboPGC.Text
            ' A placeholder node has an empty Name, so Find returns Nothing and no panel is shown.
            mContainer(1) = TreeView1.SelectedNode.Name
            mBalançRow = mBalançTable.Rows.Find(mContainer)

            dgvComptesActual.DataSource = Nothing
            If Not IsNothing(mBalançRow) Then
                ' Phase 1 items are the ones accounts are linked to; zExecutarBalanç only reads
                ' accounts for these.
                If mBalançRow("BOFase") = 1 Then
                    ' Accounts the template database proposes for this item, joined to its Comptes
                    ' table for the description in the user's language.
                    Dim xSQL As String = "Select ComCodi, BOComSigne, " _
                                & IIf(LaActual.Idioma = "CA" Or LaActual.Idioma = "AN", "ComDescripcióCA", "ComDescripcióES") _
                                & " As ComDescripció " _
                                & "FROM BOComptes INNER JOIN Comptes ON (BOComptes.BOComPGC = Comptes.ComPGC) AND (BOComptes.BOComCom = Comptes.ComCodi) " _
                                & "Where BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "' " _
                                & "And BOComBO = '" & mBalançRow("BOId") & "' " _
                                & "Order by BOComCom"
                    mCOAdapt = New OleDb.OleDbDataAdapter(xSQL, GwMissatges.Conexió)
                    mCOTable = New DataTable
                    mCOAdapt.Fill(mCOTable)
                    ' The template's own mapping is shown read-only beside the company's mapping.
                    dgvComptesAssigOfic.DataSource = mCOTable
                    grpComptesOficials.Visible = True
                    ' The company's current links for the same item are then loaded through mConn.
                    ZMostrarComptesAssignatsDePartida()
                    grpComptesActual.Visible = True
                End If

                ' Totals list the items summed into them, taken from BOSumes where this item is
                ' BOSumTotal.
                If mBalançRow("BOFase") > 1 Then
                    ' The same code and description expressions as in zCarregaRecordset are used
                    ' so the summands read like the tree nodes.
                    Dim xSQL As String = "Select " _
                                & "IIf(BOPGC='1990',Mid(BOId,3,6),BOPartida) as BOCodiRegMerc, " _
                                & "LTrim(BOPrefix & ' ' & " _
                                & IIf(LaActual.Idioma = "CA" Or LaActual.Idioma = "AN", "BODescripcióCA", "BODescripcióES") _
                                & ") As BODescripció " _
                                & "FROM BalOficial INNER JOIN BOSumes ON (BalOficial.BOPGC = BOSumes.BOSumPGC) AND (BalOficial.BOId = BOSumes.BOSumSumand) " _
                                & "WHERE BOSumes.BOSumPGC = '" & Replace(comboPGC.Text, "'", "''") & "' " _
                                & " And BOSumes.BOSumTotal = '" & mBalançRow("BOId") & "'"
                    mFAdapt = New OleDb.OleDbDataAdapter(xSQL, GwMissatges.Conexió)
                    mFTable = New DataTable
                    mFAdapt.Fill(mFTable)
                    dgvFòrmula.DataSource = mFTable
                    grpFòrmula.Visible = True
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the company's links for the selected item into dgvComptesActual and, when xId is
    ''' given, makes that link's row current.
    ''' </summary>
    Private Sub ZMostrarComptesAssignatsDePartida(Optional xId As Long = 0)
        Dim xSQL As String

        Try
            ' The LEFT JOIN keeps links whose account no longer exists in Comptes; they show an
            ' empty description.
            xSQL = "Select BOComptes.*, Comptes.ComDescripció " _
                        & "FROM BOComptes LEFT JOIN Comptes ON BOComptes.BOComCom = Comptes.ComCodi " _
                        & " Where BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "' " _
                        & "And BOComBO = '" & mBalançRow("BOId") & "'" _
                        & " Order by BOComCom"
            mCAAdapt = New OleDb.OleDbDataAdapter(xSQL, mConn)
            ' The shared table is cleared rather than replaced, so the grid binding and its column
            ' settings persist across reloads.
            mCATable.Clear()
            mCAAdapt.Fill(mCATable)
            With dgvComptesActual
                .DataSource = mCATable
                ' The key columns stay in the table because the buttons read them from the current
                ' row, but they are hidden from view.
                .Columns("BOComId").Visible = False
                .Columns("BOComBO").Visible = False
                .Columns("BOComPGC").Visible = False
                ' 0 means no row to reselect; otherwise the row whose BOComId equals xId gets the
                ' current cell.
                If xId <> 0 Then
                    For Each row As DataGridViewRow In dgvComptesActual.Rows
                        If NullToZero(row.Cells("BOComId").Value) = xId Then
                            dgvComptesActual.CurrentCell = row.Cells("BOComCom")
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The list button and the run menu item both start the same calculation.
    ''' </summary>
    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click
        zExecutarBalanç()
    End Sub

    Private Sub mnuExecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExecutar.Click
        zExecutarBalanç()
    End Sub

    ''' <summary>
    ''' Counts the links for the PGC in comboPGC, optionally only those whose item Id starts with
    ''' xQuin, and shows a message when there are none.
    ''' </summary>
    Private Function zComptarComptesAssignatsBO(Optional ByVal xQuin As String = "") As Long
        Dim xSql, xMissatge As String

        Try
            ' Without xQuin the count covers both variants.
            xSql = "Select Count(BOComId) As xQuants From BOComptes Where BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "' "
            xMissatge = Trad(1038.101, "No hi ha cap compte assignat", False)
            ' The result is preset to 0, so if counting throws, callers treat it as no links.
            zComptarComptesAssignatsBO = 0

            ' With a variant, the message also names the PGC and the variant so the user knows
            ' which set was checked.
            If xQuin <> "" Then 'Si que vol un a un el que ha detectat l'inspector
                xMissatge = comboPGC.Text & "   " & Trad(1038.111, "Model", False) & ": " &
                    IIf(xQuin = "N", Trad(3020.203, "Normal", False), Trad(3020.204, "Abreujat", False)) _
                    & fCR(1) & xMissatge
                xSql &= "And Left(BOComBO,1) = '" & xQuin & "'"
            End If
            '------------------------------
            '--    Comptar registres 
            '------------------------------
            zComptarComptesAssignatsBO = ComptarRegistres(mConn, xSql)
            ' A zero count shows the message here, so callers only need to stop.
            If zComptarComptesAssignatsBO = 0 Then
                MsgBox(xMissatge)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Deletes all links of the current PGC, or of one variant, after the user confirms, then
    ''' rebuilds the tree.
    ''' </summary>
    Private Sub zEsborrarAssignacions(Optional xQuin As String = "")
        Dim xMsg As String
        Dim xContaRegAfectats As Long
        Dim mCMD As New OleDb.OleDbCommand
        Dim xSql As String

        Try
            ' The delete is only offered when at least one matching link exists.
            xContaRegAfectats = zComptarComptesAssignatsBO(xQuin)
            If xContaRegAfectats > 0 Then
                xSql = "Delete From BOComptes Where BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "' "
                xMsg = "PGC: " & comboPGC.Text
                If xQuin <> "" Then
                    xMsg += "   " & Trad(1038.111, "Model", False) & ": " & IIf(xQuin = "N", Trad(3020.203, "Normal", False), Trad(3020.204, "Abreujat", False))
                    xSql &= "And Left(BOComBO,1) = '" & xQuin & "'"
                End If
                xMsg = xMsg & fCR(2) & Trad(1038.321, "Voleu esborrar les actuals assignacions dels comptes ?", False)
                ' DefaultButton2 makes "No" the default answer, so pressing Enter does not delete.
                If MsgBox(xMsg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = vbYes Then
                    '--
                    mCMD = New OleDb.OleDbCommand(xSql, mConn)
                    xContaRegAfectats = mCMD.ExecuteNonQuery
                    MsgBox(xContaRegAfectats & " " & Trad(108.002, "registres esborrats", False))

                    ' The tree is rebuilt so the panels stop showing deleted links.
                    zCarregaRecordset()
                End If
            Else
                xMsg = Trad(1038.101, "No hi ha cap compte assignat", False) 'Comptabilitat sense cap compte assignat"
                MsgBox(xMsg)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the annual accounts for the chosen period into LaTemporal's BalOficial tables and
    ''' opens the report; each pass depends on the one before, so the order of the lettered parts
    ''' must be kept.
    ''' </summary>
    Private Sub zExecutarBalanç()
        lblProcésEnCurs.Text = ""
        lblProcésEnCurs.Refresh()

        Dim xSQL As String
        Dim xComDesc As String = ""                     'Descripció del compte
        Dim xSGrS As String = ""                        'Mite del subgrup del compte
        Dim xQuin As Double
        Dim xBOId As String = ""
        Dim xBOOrdre As String = ""
        Dim xBOTipusBP As String = ""
        Dim xBOTipusAPDH As String = ""
        Dim xMes As Integer
        Dim xMesTxt As String
        Dim xFase As String = ""

        Dim dAd As OleDb.OleDbDataAdapter
        Dim dTab As New DataTable

        Dim zAd As OleDb.OleDbDataAdapter
        Dim zTab As New DataTable                    'Preexisteix amb aquest Nom

        Dim yAd As OleDb.OleDbDataAdapter
        Dim yTab As New DataTable                    'Preexisteix amb aquest Nom

        Dim wAd As OleDb.OleDbDataAdapter
        Dim wTab As New DataTable

        Dim qt2DA As OleDb.OleDbDataAdapter
        Dim qt2TAB As New DataTable

        Dim mCMD As OleDb.OleDbCommandBuilder
        Dim qUpdateCmd As OleDb.OleDbCommand

        Dim ResultBOA_Actual As Double, ResultBOB_Actual As Double
        Dim ResultBOA_Anterior As Double, ResultBOB_Anterior As Double

        Dim mFiltroDet As String = ""

        Dim xSes() As DataRow                       'Sessió del datarow especificat
        Dim mFrmVwr As frmCrViewer

        Try
            ' The dialog receives this form and writes the w-fields back; closing it without
            ' confirming leaves wOpcContinuar False and stops the run.
            wOpcContinuar = False
            With New frmComptesAnualsOpcionsImpressió
                .pbFrmComptesAnuals = Me
                .optComptesCap.Checked = (wOpcDetallComptes = 0)
                .optComptesTots.Checked = (wOpcDetallComptes = 1)
                .optComptesDepèn.Checked = (wOpcDetallComptes = 2)
                .optZerosSí.Checked = wOpcPartidesZero
                .optZerosNo.Checked = Not wOpcPartidesZero
                .ShowDialog()
            End With

            ' Cancelling the options dialog ends the run with no change to the temporary data.
            If Not wOpcContinuar Then
                Exit Sub
            End If

            ' The comparison connection is reopened on every run so it follows the company
            ' currently in LaComparada.
            If wOpcIncloureAnterior Then
                If mConnB.State <> ConnectionState.Closed Then mConnB.Close()
                mConnB = New OleDb.OleDbConnection(LaComparada.CadenaConnexióReadOnly)
                mConnB.Open()
            End If

            Me.Cursor = Cursors.WaitCursor 'Esperar...sisplau

            ' Stops when the chosen variant has no linked accounts; the count function has already
            ' told the user.
            If zComptarComptesAssignatsBO(IIf(optNormal.Checked, "N", "A")) = 0 Then
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                Exit Sub
            End If

            ' Reads the period number from the first two characters of the combo, e.g. "12 - ..."
            ' gives 12 and "3 - ..." gives 3.
            Dim xMesInt As Integer = Strings.Left(comboPeriode.Text, 2)
            ' Pads to two digits to build column names: 3 becomes "03", selecting ComDeure03 and
            ' ComHaver03.
            Dim xMes2Dits As String = Strings.Right("0" & xMesInt.ToString, 2)

            '------------------------------------------------------------------
            '--    Esborra tots el recordset BalançOficial a la taula temporal 
            '------------------------------------------------------------------
            If Not LaTemporal.CreaDbTemporal Then
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                Exit Sub
            End If

            ' The table is opened with True, the connection closed, and then opened again with
            ' False before rows are written.
            If Not LaTemporal.BalOficial_Buidar_io_Obrir(True) Then
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                Exit Sub
            End If
            LaTemporal.Connexió.Close()

            If Not LaTemporal.BalOficial_Buidar_io_Obrir(False) Then
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                Exit Sub
            End If

            '------------------------------------------------------------------
            '--    Calculo el resultat                                       --
            '------------------------------------------------------------------   
            lblProcésEnCurs.Text = "Calc.Result Actual"
            lblProcésEnCurs.Refresh()

            ResultBOA_Actual = 0
            xFase = "Result Actual"
            ' Profit or loss is the debit minus credit of accounts starting with 6 or 7 at the
            ' first level's code length only, so deeper sub-accounts are not counted twice; e.g.
            ' debit 50000 and credit 80000 give -30000.
            xSQL = "SELECT Sum(ComDeure" & xMes2Dits & ") AS wD, Sum(ComHaver" & xMes2Dits & ") AS wH " _
                & "From Comptes WHERE (Left([ComCodi],1)='6' Or Left([ComCodi],1)='7') " _
                & "AND Len([ComCodi])=" & LaActual.Nivells(0)
            yAd = New OleDb.OleDbDataAdapter(xSQL, mConn)
            yAd.Fill(yTab)
            ' Sum returns NULL when nothing matches, and each NULL is taken as 0, so a chart with
            ' no such accounts gives 0.
            If yTab.Rows.Count > 0 Then
                Dim yRow As DataRow = yTab.Rows(0)
                ResultBOA_Actual = Math.Round(IIf(IsDBNull(yRow!wD), 0, yRow!wD) _
                                        - IIf(IsDBNull(yRow!wH), 0, yRow!wH), 2)
                yRow = Nothing
            End If
            yTab.Clear()
            yTab.Dispose()
            yAd.Dispose()

            '-------------  RESULTAT ANTERIOR    ----------------------------------
            ResultBOB_Anterior = 0

            ' The same query runs against the comparison company, giving the previous-year figure
            ' stored in ResultBOB_Anterior.
            If wOpcIncloureAnterior Then
                lblProcésEnCurs.Text = "Calc.Result Anterior"
                lblProcésEnCurs.Refresh()

                yAd = New OleDb.OleDbDataAdapter(xSQL, mConnB)
                yAd.Fill(yTab)
                If yTab.Rows.Count > 0 Then
                    Dim yRow As DataRow = yTab.Rows(0)
                    ResultBOB_Anterior = Math.Round(IIf(IsDBNull(yRow!wD), 0, yRow!wD) _
                                            - IIf(IsDBNull(yRow!wH), 0, yRow!wH), 2)
                    yRow = Nothing
                End If
                yTab.Clear()
                yTab.Dispose()
                yAd.Dispose()
            End If


            '*----------------------------------------------------------------------
            '*-            PART A     --    ordre 1d, 2d, 2e
            '*----------------------------------------------------------------------
            xSQL = "Select *, " _
                & IIf(LaActual.Idioma = "CA" Or LaActual.Idioma = "AN", "BODescripcióCA", "BODescripcióES") _
                & " As BODescripció " _
                & "From BalOficial " _
                & "Where Left(BOId,1) = '" & IIf(optNormal.Checked, "N", "A") & "' " _
                & "And BOPGC = '" & Replace(comboPGC.Text, "'", "''") & "' " _
                & "Order by BOOrdre"
            ' Part A copies the template items of the variant in BOOrdre order into the temporary
            ' table, all with zero amounts.
            dTab.Clear()
            dAd = New OleDb.OleDbDataAdapter(xSQL, GwMissatges.Conexió)
            dAd.Fill(dTab)

            For Each dRow As DataRow In dTab.Rows
                xFase = "A - " & dRow("BOId")
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                ' The length of BOId decides the role: length 2 rows are headings, length 3 rows
                ' are sub-headings, and only longer Ids become items.
                Select Case Len(dRow("BOId"))
                    ' A new heading also clears the sub-heading, so items under it carry an empty
                    ' BOTipusAPDH until a new sub-heading appears.
                    Case 2
                        xComDesc = dRow("BODescripció")
                        xSGrS = ""
                    ' The sub-heading text is kept and stamped on the items that follow.
                    Case 3
                        xSGrS = dRow("BODescripció")
                    Case Else
                        '-----------------------------------------------------------
                        '--    Parts que es despleguen i esdevenen final           --
                        '-----------------------------------------------------------
                        LaTemporal.BalOficialRow = LaTemporal.BalOficialTable.NewRow
                        ' The current heading and sub-heading texts are stored on each item, which
                        ' relies on BOOrdre placing them before their items.
                        With LaTemporal.BalOficialRow
                            .Item("BOId") = dRow("BOId")
                            .Item("BOPartida") = dRow("BOPartida")
                            .Item("BOOrdre") = dRow("BOOrdre")
                            .Item("BONivell") = dRow("BONivell")
                            .Item("BOPrefix") = dRow("BOPrefix")
                            .Item("BOFase") = dRow("BOFase")
                            .Item("BODescripció") = dRow("BODescripció") & ""
                            .Item("BOSigne") = dRow("BOSigne") & ""
                            .Item("BOImportA") = 0
                            .Item("BOImportB") = 0
                            .Item("BOTipusBP") = xComDesc
                            .Item("BOTipusAPDH") = xSGrS
                            .Item("BODescripcióFòrmula") = dRow("BODescripcióFòrmula") & ""

                            ' Only the item whose Id after its first two characters equals the
                            ' given code for its model ("2008..." or "1990") receives the computed
                            ' result; its keys are kept for the line added in Part C.
                            If (Strings.Left(dRow("BOPGC"), 4) = "2008" And Mid(dRow("BOId"), 3) = "211072") _
                                    Or (Strings.Left(dRow("BOPGC"), 4) = "1990" And Mid(dRow("BOId"), 3) = "216000") Then
                                .Item("BOImportA") = ResultBOA_Actual
                                .Item("BOImportB") = ResultBOB_Anterior
                                xBOId = .Item("BOId")
                                xBOOrdre = .Item("BOOrdre")
                                xBOTipusBP = .Item("BOTipusBP")
                                xBOTipusAPDH = .Item("BOTipusAPDH")
                            End If
                        End With
                        '-------------------------------------------------
                        '--    Registre tipus "ResultatDelExercici"
                        '-------------------------------------------------
                        LaTemporal.BalOficialTable.Rows.Add(LaTemporal.BalOficialRow)
                        ' Each row is written as soon as it is added, so the temporary database
                        ' holds every item before Part B reopens it.
                        LaTemporal.BalOficialAdapter.Update(LaTemporal.BalOficialTable)

                End Select
            Next dRow

            LaTemporal.BalOficialTable.AcceptChanges()
            LaTemporal.BalOficialTable.Dispose()
            LaTemporal.BalOficialAdapter.Dispose()

            ' Reopened so the following parts work on the rows written to the database.
            LaTemporal.BalOficial_Buidar_io_Obrir(False)

            '----------------------------------------------------------
            '--    Carrega taula temporal comparativa de l'anterior --
            '----------------------------------------------------------
            If Not LaTemporal.BalOficialDetall_Obrir Then
                ' The detail table is needed for the account lines; if it cannot be opened the run
                ' stops.
                Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                Exit Sub
            End If

            '*----------------------------------------------------------------------
            '*-            PART B     --    ordre 3a
            '*----------------------------------------------------------------------
            For Each LaTemporal.BalOficialRow In LaTemporal.BalOficialTable.Rows
                xFase = "B - (Actual)" & LaTemporal.BalOficialRow("BOId")
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                ' Only phase 1 items have linked accounts; totals are filled in Part D.
                If LaTemporal.BalOficialRow("BOFase") = 1 Then
                    xSQL = "SELECT BOComptes.*, Comptes.ComCodi, Comptes.ComDescripció, Comptes.ComDeure" & xMes2Dits & ", Comptes.ComHaver" & xMes2Dits _
                        & " FROM BOComptes INNER JOIN Comptes ON BOComptes.BOComCom = Comptes.ComCodi " _
                        & "Where BOComBO='" & LaTemporal.BalOficialRow("BOId") _
                        & "' And BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "'"
                    wTab.Clear()
                    wAd = New OleDb.OleDbDataAdapter(xSQL, mConn)
                    wAd.Fill(wTab)
                    For Each wRow As DataRow In wTab.Rows
                        xFase = "B_Actual_det - " & LaTemporal.BalOficialRow("BOId") & " " & wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")
                        lblProcésEnCurs.Text = xFase
                        lblProcésEnCurs.Refresh()

                        ' The account's balance for the period is debit minus credit, with missing
                        ' values taken as 0.
                        xQuin = NullToZero(wRow("ComDeure" & xMes2Dits)) - NullToZero(wRow("ComHaver" & xMes2Dits))

                        ' The link's sign clamps the value before it is added to the item: "+"
                        ' drops negatives, "-" drops positives, empty keeps both; the sum is
                        ' rounded to cents and saved after each account.
                        Select Case wRow("BOComSigne") & ""
                            Case "+"
                                If xQuin < 0 Then xQuin = 0
                            Case "-"
                                If xQuin > 0 Then xQuin = 0
                        End Select

                        'Acumular al registre pare el BottomLevel. 
                        LaTemporal.BalOficialRow("BOImportA") = Math.Round(NullToZero(LaTemporal.BalOficialRow("BOImportA")) + xQuin, 2)
                        LaTemporal.BalOficialAdapter.Update(LaTemporal.BalOficialTable)
                        LaTemporal.BalOficialTable.AcceptChanges()

                        LaTemporal.BalOficialDetallRow = LaTemporal.BalOficialDetallTable.NewRow
                        With LaTemporal.BalOficialDetallRow
                            .Item("BOId") = LaTemporal.BalOficialRow("BOId")
                            ' Appending "d" to the item's order sorts each detail line right after
                            ' its item.
                            .Item("BOOrdre") = LaTemporal.BalOficialRow("BOOrdre") & "d"
                            .Item("BOTipusBP") = LaTemporal.BalOficialRow("BOTipusBP")
                            .Item("BOTipusAPDH") = LaTemporal.BalOficialRow("BOTipusAPDH")
                            ' Level 9 marks detail lines; Parts E and F find them by this value.
                            .Item("BONivell") = 9
                            .Item("BODescripció") = wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")
                            ' The detail line keeps the raw debit minus credit without the sign
                            ' clamp, so with a signed link it can differ from what was added to
                            ' the item.
                            .Item("BOImportA") = wRow("ComDeure" & xMes2Dits) - wRow("ComHaver" & xMes2Dits)
                            .Item("BOImportB") = 0
                        End With
                        LaTemporal.BalOficialDetallTable.Rows.Add(LaTemporal.BalOficialDetallRow)
                        LaTemporal.BalOficialDetallAdapter.Update(LaTemporal.BalOficialDetallTable)
                        LaTemporal.BalOficialDetallTable.AcceptChanges()

                    Next wRow

                End If
            Next LaTemporal.BalOficialRow
            wTab.Clear()
            wTab.Dispose()

            '----------------------------------------------
            '-----    Torna a recorrer les partides 
            '------------------------------------------
            If wOpcIncloureAnterior Then
                ' Previous year: the same accounts are read from the comparison company and their
                ' balances go to BOImportB.
                xFase = "B - (Anterior)"
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                ' Both tables are reopened so the current-year amounts just written are loaded
                ' before they are updated.
                If Not LaTemporal.BalOficial_Buidar_io_Obrir(False) Then
                    Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                    Exit Sub
                End If

                If Not LaTemporal.BalOficialDetall_Obrir Then
                    Me.Cursor = Cursors.Default  'Cursor al seu estat normal
                    Exit Sub
                End If

                ' Same clamp and accumulation rules as the current-year loop, applied to
                ' BOImportB.
                For Each LaTemporal.BalOficialRow In LaTemporal.BalOficialTable.Rows
                    xFase = "B - (Anterior)" & LaTemporal.BalOficialRow("BOId")
                    lblProcésEnCurs.Text = xFase
                    lblProcésEnCurs.Refresh()

                    If NullToZero(LaTemporal.BalOficialRow("BOFase")) = 1 Then
                        xSQL = "SELECT BOComptes.*, Comptes.ComCodi, Comptes.ComDescripció, Comptes.ComDeure" & xMes2Dits & ", Comptes.ComHaver" & xMes2Dits _
                            & " FROM BOComptes INNER JOIN Comptes ON BOComptes.BOComCom = Comptes.ComCodi " _
                            & "Where BOComBO='" & LaTemporal.BalOficialRow("BOId") _
                            & "' And BOComPGC = '" & Replace(comboPGC.Text, "'", "''") & "'"
                        wTab.Clear()
                        wAd = New OleDb.OleDbDataAdapter(xSQL, mConnB)
                        wAd.Fill(wTab)
                        For Each wRow As DataRow In wTab.Rows

                            xFase = "B_Anterior_det - " & LaTemporal.BalOficialRow("BOId") & " " & wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")
                            lblProcésEnCurs.Text = xFase
                            lblProcésEnCurs.Refresh()

                            xQuin = NullToZero(wRow("ComDeure" & xMes2Dits)) - NullToZero(wRow("ComHaver" & xMes2Dits))

                            Select Case wRow("BOComSigne") & ""
                                Case "+"
                                    If xQuin < 0 Then xQuin = 0
                                Case "-"
                                    If xQuin > 0 Then xQuin = 0
                            End Select

                            LaTemporal.BalOficialRow("BOImportB") = Math.Round(NullToZero(LaTemporal.BalOficialRow("BOImportB")) + xQuin, 2)
                            LaTemporal.BalOficialAdapter.Update(LaTemporal.BalOficialTable)
                            LaTemporal.BalOficialTable.AcceptChanges()


                            ' A current-year detail line is matched on item Id and its description
                            ' text, i.e. sign, code and description together.
                            mFiltroDet = "BOId = '" & LaTemporal.BalOficialRow("BOId") & "'" _
                                & " And BODescripció = " & _
                                aSqlString(wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció"), False)
                            xSes = LaTemporal.BalOficialDetallTable.Select(mFiltroDet)

                            ' No matching line means the account had no current-year line for this
                            ' item, so a new line is added with 0 as current amount.
                            If xSes.Count = 0 Then
                                xFase = "B_Anterior_det(0) - " & LaTemporal.BalOficialRow("BOId") & " " & wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")

                                LaTemporal.BalOficialDetallRow = LaTemporal.BalOficialDetallTable.NewRow
                                With LaTemporal.BalOficialDetallRow
                                    .Item("BOId") = LaTemporal.BalOficialRow("BOId")
                                    .Item("BOOrdre") = LaTemporal.BalOficialRow("BOOrdre") & "d"
                                    .Item("BOTipusBP") = LaTemporal.BalOficialRow("BOTipusBP")
                                    .Item("BOTipusAPDH") = LaTemporal.BalOficialRow("BOTipusAPDH")
                                    .Item("BONivell") = 9
                                    .Item("BODescripció") = wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")
                                    .Item("BOImportA") = 0
                                    .Item("BOImportB") = IIf(IsDBNull(wRow("ComDeure" & xMes2Dits)), 0, wRow("ComDeure" & xMes2Dits)) - IIf(IsDBNull(wRow("ComHaver" & xMes2Dits)), 0, wRow("ComHaver" & xMes2Dits))
                                End With
                                LaTemporal.BalOficialDetallTable.Rows.Add(LaTemporal.BalOficialDetallRow)
                                LaTemporal.BalOficialDetallAdapter.Update(LaTemporal.BalOficialDetallTable)
                                LaTemporal.BalOficialDetallTable.AcceptChanges()
                            Else
                                xFase = "B_Anterior_det(not 0) - " & LaTemporal.BalOficialRow("BOId") & " " & wRow("BOComSigne") & wRow("ComCodi") & " " & wRow("ComDescripció")

                                ' With a match, only the first found line receives the
                                ' previous-year balance.
                                xSes(0).Item("BOImportB") = _
                                    IIf(IsDBNull(wRow("ComDeure" & xMes2Dits)), 0, wRow("ComDeure" & xMes2Dits)) _
                                        - IIf(IsDBNull(wRow("ComHaver" & xMes2Dits)), 0, wRow("ComHaver" & xMes2Dits))
                                LaTemporal.BalOficialDetallAdapter.Update(LaTemporal.BalOficialDetallTable)
                                LaTemporal.BalOficialDetallTable.AcceptChanges()
                            End If
                        Next wRow
                        wTab.Clear()
                    End If
                Next LaTemporal.BalOficialRow
            End If
            wTab.Dispose()

            LaTemporal.BalOficialTable.Dispose()
            LaTemporal.BalOficial_Buidar_io_Obrir(False)

            LaTemporal.BalOficialDetallTable.Dispose()
            LaTemporal.BalOficialDetall_Obrir()

            '*----------------------------------------------------------------------
            '*-            PART C     --    ordre 4z.  Totes le partides totals
            '*----------------------------------------------------------------------
            If xBOId <> "" Then
                ' Part C adds a detail line holding both result figures under the item found in
                ' Part A, only when that item exists for this model.
                xFase = "C - Result"
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                LaTemporal.BalOficialDetallRow = LaTemporal.BalOficialDetallTable.NewRow
                With LaTemporal.BalOficialDetallRow
                    .Item("BOId") = xBOId
                    .Item("BOOrdre") = xBOOrdre & "d"
                    .Item("BOTipusBP") = xBOTipusBP
                    .Item("BOTipusAPDH") = xBOTipusAPDH
                    .Item("BONivell") = 9
                    ' The description names the account groups the result was summed from.
                    .Item("BODescripció") = "6*, 7*"
                    .Item("BOImportA") = ResultBOA_Actual
                    .Item("BOImportB") = ResultBOB_Anterior

                    ' BOFase 0 keeps this line out of the phase sums in Part D, which only handles
                    ' phases 2 to 7.
                    .Item("BOFase") = 0
                End With
                LaTemporal.BalOficialDetallTable.Rows.Add(LaTemporal.BalOficialDetallRow)
                LaTemporal.BalOficialDetallAdapter.Update(LaTemporal.BalOficialDetallTable)
                LaTemporal.BalOficialDetallTable.AcceptChanges()
            End If

            '*-----------------------------------------------------------------------
            '* Recuperar totes les files del BalançAnual
            '* i escriure la fórmula de les partides totals
            '* a objecte de que poder veure "en brut" les fases netejats darrera dels saldos
            '* Buidar BalOficial destí i tornar a obrir el Detall i el total
            '*-----------------------------------------------------------------------
            LaTemporal.BalOficialTable.Dispose()
            ' Both tables are reopened so Part D starts from the rows as written in the database.
            LaTemporal.BalOficial_Buidar_io_Obrir(False)
            LaTemporal.BalOficialDetallTable.Dispose()
            LaTemporal.BalOficialDetall_Obrir()

            '*-----------------------------------------------------------------------
            '--    CARREGAR XTEMPORAL :  recorre BalançAnual
            '*-----------------------------------------------------------------------
            xFase = "D - Sum"
            ' Totals are summed phase by phase, 2 up to 7, so a total of phase n only adds items
            ' already completed at lower phases; e.g. X (phase 2) = Y (100) + Z (-40) = 60, and W
            ' (phase 3) = X + V then reads 60.
            For xFaseSuma As Integer = 2 To 7

                For Each LaTemporal.BalOficialRow In LaTemporal.BalOficialTable.Rows
                    ' Rows with no phase are skipped; the detail lines from Part B set no BOFase.
                    If IsDBNull(LaTemporal.BalOficialRow("BOFase")) Then
                        'NO FA RES
                    ElseIf LaTemporal.BalOficialRow("BOFase") = xFaseSuma Then
                        xFase = "D - Sum " & LaTemporal.BalOficialRow("BOId")
                        lblProcésEnCurs.Text = xFase
                        lblProcésEnCurs.Refresh()

                        ' Summands of this total come from BOSumes in the template database, for
                        ' the same PGC.
                        xSQL = "Select * From BOSumes Where BOSumTotal='" & LaTemporal.BalOficialRow("BOId") _
                            & "' And " _
                            & "BOSumPGC  ='" & Replace(comboPGC.Text, "'", "''") & "'"

                        zAd = New OleDb.OleDbDataAdapter(xSQL, GwMissatges.Conexió)
                        zAd.Fill(zTab)

                        For Each zRow As DataRow In zTab.Rows
                            ' The summand's amounts are read from the temporary database, which is
                            ' why each total is written straight away with Update.
                            xSQL = "Select * From BalOficial Where BOId = '" & zRow("BOSumSumand") & "'"

                            yAd = New OleDb.OleDbDataAdapter(xSQL, LaTemporal.Connexió)
                            yTab = New DataTable
                            yAd.Fill(yTab)

                            ResultBOA_Actual = 0
                            ResultBOB_Actual = 0

                            ' Only the first row for the summand Id is added; amounts are added as
                            ' they are, with no sign from BOSumes.
                            For Each yrow In yTab.Rows
                                'Acumular el resultat de les partides de tipus Balanç Inicial
                                ResultBOA_Actual = yrow("BOImportA")
                                ResultBOB_Actual = yrow("BOImportB")

                                'Acumular els valors de la partida sumand
                                LaTemporal.BalOficialRow("BOImportA") = Math.Round(LaTemporal.BalOficialRow("BOImportA") + ResultBOA_Actual, 2)
                                LaTemporal.BalOficialRow("BOImportB") = Math.Round(LaTemporal.BalOficialRow("BOImportB") + ResultBOB_Actual, 2)
                                LaTemporal.BalOficialAdapter.Update(LaTemporal.BalOficialTable)
                                Exit For
                            Next yrow
                        Next zRow
                        zTab.Clear()
                        zTab.Dispose()
                        zAd.Dispose()

                    End If
                Next LaTemporal.BalOficialRow
                LaTemporal.BalOficialTable.AcceptChanges()

                ' The connection is closed and the table reopened after each phase so the next
                ' phase reads the totals just written.
                LaTemporal.Connexió.Close()
                LaTemporal.BalOficial_Buidar_io_Obrir(False)

            Next xFaseSuma

            LaTemporal.BalOficialTable.Dispose()
            LaTemporal.BalOficial_Buidar_io_Obrir(False)

            LaTemporal.BalOficialDetallTable.Dispose()
            LaTemporal.BalOficialDetall_Obrir()

            '----------------
            '-- No mostrar Registres detall
            '----------------
            If wOpcDetallComptes <> 1 Then
                ' Part E hides detail lines according to wOpcDetallComptes.
                xFase = "E - no Det"
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                ' Mode 0 hides every detail line; mode 2 adds the condition so only lines whose
                ' current plus previous amount rounds to zero are hidden.
                xSQL = "UPDATE BalOficial SET BOOcultar = True WHERE BONivell = 9"
                If wOpcDetallComptes = 2 Then
                    xSQL &= " AND Round(BOImportA + BOImportB, 2) = 0"
                End If
                Dim mCMD2 = New OleDb.OleDbCommand(xSQL, LaTemporal.Connexió)
                Dim xContaRegAfectats As Long = mCMD2.ExecuteNonQuery
            End If

            ' Part F hides empty items when zero rows were not requested.
            If Not wOpcPartidesZero Then
                xFase = "F - No 0"
                lblProcésEnCurs.Text = xFase
                lblProcésEnCurs.Refresh()

                '----------------------------------------------------------------
                '-- A alguna de les lines de l'ULTIM NIVELL S'HI DOL dades 
                '-- PER TANT NO ha de ser esborrat. Es correcte ?. Pot ser que
                '-- el balançOficial prengui per defectr a  tots el fills valors
                '-- de 0,00 amb fica ? adm.
                '----------------------------------------------------------------
                For Each LaTemporal.BalOficialRow In LaTemporal.BalOficialTable.Rows
                    ' Detail lines are left to Part E, and levels below 4 are always kept.
                    If LaTemporal.BalOficialRow("BONivell") <> 9 Then
                        If LaTemporal.BalOficialRow("BONivell") >= 4 Then
                            ' An item is hidden only when both years round to 0.00; otherwise the
                            ' flag is cleared, so a row hidden earlier becomes visible again.
                            If Math.Round(LaTemporal.BalOficialRow("BOImportA"), 2) = 0 _
                                    And Math.Round(LaTemporal.BalOficialRow("BOImportB"), 2) = 0 Then
                                LaTemporal.BalOficialRow("BOOcultar") = True
                            Else
                                LaTemporal.BalOficialRow("BOOcultar") = False
                            End If
                            LaTemporal.BalOficialAdapter.Update(LaTemporal.BalOficialTable)
                            LaTemporal.BalOficialTable.AcceptChanges()
                        End If
                    End If
                Next LaTemporal.BalOficialRow
                LaTemporal.BalOficialTable.Dispose()
                ' Reopened so the second pass reads the BOOcultar values just saved.
                LaTemporal.BalOficial_Buidar_io_Obrir(False)

                '----------------------------------------------------------------
                '-- i cal tornar-lo a repassar per si algun DETALL ha generat
                '-- seus parents per tant es pot treure l'Ocultar
                '----------------------------------------------------------------
                For Each LaTemporal.BalOficialRow In LaTemporal.BalOficialTable.Rows
                    ' Second pass: a hidden item also hides a detail line of the same Id.
                    If LaTemporal.BalOficialRow("BONivell") <> 9 Then
                        ' The query looks for level 9 rows in BalOficial, where Part E also found
                        ' the detail lines.
                        xSQL = "Select * From BalOficial Where BONivell = 9 and BOId = '" & LaTemporal.BalOficialRow("BOId") & "'"
                        qt2DA = New OleDb.OleDbDataAdapter(xSQL, LaTemporal.Connexió)

                        qt2TAB = New DataTable
                        qt2DA.Fill(qt2TAB)
                        mCMD = New OleDb.OleDbCommandBuilder(qt2DA)
                        qt2DA.UpdateCommand = mCMD.GetUpdateCommand()
                        For Each qt2Row In qt2TAB.Rows
                            ' Only the first detail row returned is examined, and it is changed
                            ' only when its item is hidden.
                            If LaTemporal.BalOficialRow("BOOcultar") Then
                                qt2Row("BOOcultar") = True
                                qt2DA.Update(qt2TAB)
                            End If
                            Exit For
                        Next qt2Row
                        qt2TAB.AcceptChanges()
                        qt2TAB.Dispose()
                        qt2DA.Dispose()
                    End If
                Next LaTemporal.BalOficialRow
            End If


            LaTemporal.BalOficialAdapter.Dispose()
            LaTemporal.BalOficialTable.Dispose()


            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
            ' The temporary database is closed before the report opens it by path.
            LaTemporal.TancarConnexió()

            xFase = "Z Print"
            lblProcésEnCurs.Text = xFase
            lblProcésEnCurs.Refresh()

            ' zImprimir reads the temporary tables filled above.
            zImprimir()

            xFase = "--"
            lblProcésEnCurs.Text = xFase
            lblProcésEnCurs.Refresh()


        Catch ex As Exception
            ' xFase names the part and item being processed when the error occurred.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & xFase & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
        End Try
    End Sub

    ''' <summary>
    ''' Opens BalOficial.rpt on the temporary database and passes the company, year and period, plus
    ''' the comparison company and its year when requested.
    ''' </summary>
    Private Sub zImprimir()
        Dim mFrmVwr As New frmCrViewer(), mTableLogonInf As New CrystalDecisions.Shared.TableLogOnInfo(), mConnInf As New CrystalDecisions.Shared.ConnectionInfo()
        Dim mMes As Integer
        Dim mExercici As String

        Try
            Me.Cursor = Cursors.WaitCursor 'Esperar...sisplau

            mFrmVwr.mCryRpt.Load(Application.StartupPath & "\BalOficial.rpt")
            'Change VS204 DB connection
            With mConnInf
                ' Every report table is pointed at LaTemporal.Camí, where zExecutarBalanç wrote
                ' the data.
                .DatabaseName = LaTemporal.Camí
            End With
            For Each mTable As CrystalDecisions.CrystalReports.Engine.Table In mFrmVwr.mCryRpt.Database.Tables
                mTableLogonInf = mTable.LogOnInfo
                mTableLogonInf.ConnectionInfo = mConnInf
                mTable.ApplyLogOnInfo(mTableLogonInf)
            Next

            ' The period number comes from the first two characters of the combo, as in
            ' zExecutarBalanç.
            mMes = Strings.Left(comboPeriode.Text, 2)
            mExercici = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
            If LaActual.MesInici <> 1 Then mExercici &= "-" & LaActual.AnyInici + 1

            PasParamCR(mFrmVwr.mCryRpt, "pNomEmpresa", LaActual.Nom)

            ' The year of the period: periods up to 13 minus the start month fall in the start
            ' year, later ones in the next; e.g. a start month of 7 gives the start year up to
            ' period 6 and the next year from period 7.
            PasParamCR(mFrmVwr.mCryRpt, "pAny", IIf(mMes <= 13 - LaActual.MesInici, LaActual.AnyInici, LaActual.AnyInici + 1))
            ' The period name starts at the fifth character; LTrim removes the extra space left by
            ' one-digit numbers, so "12 - X" and "3 - X" both give "X".
            PasParamCR(mFrmVwr.mCryRpt, "pMes", LTrim(Mid(comboPeriode.Text, 5)))
            If wOpcIncloureAnterior Then
                ' The comparison name is left empty when it equals the current company's name, and
                ' its year uses the comparison company's own start month and year.
                PasParamCR(mFrmVwr.mCryRpt, "pNomEmpresaAnterior", IIf(LaActual.Nom = LaComparada.Nom, "", LaComparada.Nom))
                PasParamCR(mFrmVwr.mCryRpt, "pAnyAnterior", IIf(mMes <= 13 - LaComparada.MesInici, LaComparada.AnyInici, LaComparada.AnyInici + 1))
            Else
                PasParamCR(mFrmVwr.mCryRpt, "pNomEmpresaAnterior", "")
                ' Without a comparison, an empty name and year 0 are passed.
                PasParamCR(mFrmVwr.mCryRpt, "pAnyAnterior", 0)
            End If
            With mFrmVwr.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mFrmVwr.mCryRpt
                .Refresh()
            End With
            With mFrmVwr
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With

            Me.Cursor = Cursors.Default  'Cursor al seu estat normal

        Catch ex As Exception
            Me.Cursor = Cursors.Default  'Cursor al seu estat normal
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
