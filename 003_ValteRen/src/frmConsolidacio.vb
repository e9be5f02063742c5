''' <summary>
''' Builds a consolidated accounting file by copying the template at pbGwModCamí to a new path,
''' loading it as LaActual and merging into it the source accounting files listed in the grid dgv.
''' The first source goes through zPrimera, which copies its settings and copies its chart of
''' accounts and balance structures row for row. Each later source goes through zSeguents, which
''' checks that its currency and coding levels match and then adds its account and cost-centre
''' balances, period by period, into the target. In update mode (mActualitzar) the grid is filled
''' from mConsolidades and btnAcceptar_Click rebuilds every source in one pass; otherwise sources
''' are added one at a time through btnAfegir after acceptance. mClsAnexa is shared scratch state
''' that each step reloads with the source it handles, and the "Reconsolidar" process argument makes
''' the form run and close on its own.
''' </summary>
Public Class frmConsolidacio
    ''' <summary>
    ''' When True the form rebuilds an existing consolidation: name and file boxes are read-only,
    ''' the folder button is hidden, the grid is filled from mConsolidades, and acceptance processes
    ''' every row and then closes the form.
    ''' </summary>
    Public mActualitzar As Boolean = False
    Public mNom As String = ""
    Public mCarpetaUbicació As String = ""
    Public mNomArxiu As String = ""
    ''' <summary>
    ''' Full path of the target file, set in btnAcceptar_Click from the folder and file boxes;
    ''' zSeguents reloads LaActual from it before each merge.
    ''' </summary>
    Public mNouCamí As String = ""
    ''' <summary>
    ''' Source file paths. In update mode they are read to fill the grid; after each build or
    ''' addition they are rebuilt from the grid's Arxiu column and saved into the target through
    ''' DesarClausConsolidadaColecció.
    ''' </summary>
    Public mConsolidades As New Collection

    ''' <summary>
    ''' 1-based number of the source being merged during the update pass; zSeguents writes it into
    ''' ComObservacions so each account records which sources fed it.
    ''' </summary>
    Public mLin As Integer = 0
    '
    Dim mPrimeraActivació As Boolean = False
    ''' <summary>
    ''' Reused for every source: each use is preceded by a Carregar call, so it holds whichever
    ''' source was loaded last.
    ''' </summary>
    Dim mClsAnexa As New clsGwComptabilitat
    '
    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Dim xLin As Integer = 0
        Try
            ' One-time setup: the Afegir button stays hidden until a build has been accepted,
            ' because adding needs an existing target.
            If mPrimeraActivació Then
                mPrimeraActivació = False
                btnAfegir.Visible = False
                btnTriaCarpeta.Visible = Not mActualitzar
                txtNomEmpresa.ReadOnly = mActualitzar
                txtNouFitxer.ReadOnly = mActualitzar
                txtNomEmpresa.Text = mNom
                txtNouFitxer.Text = mNomArxiu
                txtNovaCarpeta.Text = mCarpetaUbicació
                If mActualitzar Then
                    ' A row is added only when Carregar succeeds, so paths that fail to load are
                    ' skipped and the numbering counts loaded sources only; with three paths where
                    ' the second fails, the rows are numbered 1 and 2.
                    For Each xCamí As String In mConsolidades
                        If mClsAnexa.Carregar(xCamí, False, False, True, "") Then
                            xLin += 1
                            dgv.Rows.Add(xLin, mClsAnexa.Nom, xCamí)
                        Else
                        End If
                    Next
                End If
                '
            End If
            ' xLin is local and stays 0 on every activation after the first, so the automatic
            ' acceptance can fire only once, and only if at least one source loaded. The argument
            ' is compared without regard to case.
            If UCase(pbComLinArgProcés) = UCase("Reconsolidar") And xLin > 0 Then
                btnAcceptar_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormActivated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Saves the window position and size under the form name for the FormSetting helpers
            ' used in Me_Load.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            Dim xFitxer As String = IO.Path.Combine(txtNovaCarpeta.Text, txtNouFitxer.Text)
            ' If the target file exists, its path becomes LaActual.Camí when the form closes.
            If IO.File.Exists(xFitxer) Then LaActual.Camí = xFitxer
            ' In "Reconsolidar" mode, closing this form ends the whole application;
            ' pbTancarSenseCondicions is set before Application.Exit is called.
            If UCase(pbComLinArgProcés) = UCase("Reconsolidar") Then
                pbTancarSenseCondicions = True
                Application.Exit()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Raises the flag that makes the first Activated event do the one-time setup.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        mPrimeraActivació = True
        '
        Try
            '
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            ' Restores the saved geometry. Each FormSetting helper receives the form name, a
            ' default value and further bounds taken from the minimum size, the main form or the
            ' logo form.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbfrmlogo.Width)
            Me.Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbfrmlogo.Height - Me.Top)
            '
            ' Adaptar el contingut del formulari a l'idioma triat
            '
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            '
            For Each xCtrl In Me.Controls
                ' Controls with a non-empty Tag get their text from Trad. Only one level of
                ' nesting is walked, and only inside containers whose name starts with "grp" in
                ' any case; controls in other containers keep their design text.
                If xCtrl.tag <> "" Then xCtrl.text = Trad(xCtrl.tag, xCtrl.text, False)
                If Strings.Left(LCase(xCtrl.name), 3) = "grp" Then
                    For Each xCtrl2 In xCtrl.Controls
                        If xCtrl2.tag <> "" Then xCtrl2.text = Trad(xCtrl2.tag, xCtrl2.text, False)
                    Next xCtrl2
                End If
            Next xCtrl
            '
            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripProcésEnCurs.Text = ""

            ToolStripBarraProgrés.BackColor = Color.Azure
            ' The progress bar is drawn as ten text characters. zSeguents replaces the leading
            ' dots with blocks as rows are processed.
            ToolStripBarraProgrés.Text = StrDup(10, "·")
            ToolStripBarraProgrés.Visible = True

            ' Three-column read-only grid: line number, description and source path.
            ' btnAcceptar_Click, zSeguents and btnAfegir_Click read the path back through the
            ' column name "Arxiu", so that name must stay as it is.
            With dgv
                .ReadOnly = True
                .Columns.Clear()
                .ColumnHeadersVisible = False
                .RowHeadersVisible = False
                .Rows.Clear()
                ' Rows can't be added by the user; they are added only in code.
                .RowTemplate.Height = 38
                .ColumnCount = 3
                .AllowUserToAddRows = False
                .Columns(0).Name = "lin."
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(1).Name = "Descripció"
                .Columns(1).HeaderText = Trad(10, "Descripció", False)
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns(2).Name = "Arxiu"
                .Columns(2).HeaderText = Trad(10, "Descripció", False)
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
        Catch Ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & "_Load" & fCR(1) & Ex.Message)
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' Closing goes through Me_FormClosing, which saves the geometry and, in "Reconsolidar"
        ' mode, exits the application.
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        Try
            ToolStripProcésEnCurs.Text = ""
            ' Both parts are trimmed before they are joined, so stray spaces typed in the boxes
            ' don't end up in the target path.
            mNouCamí = IO.Path.Combine(Trim(txtNovaCarpeta.Text), Trim(txtNouFitxer.Text))
            ' Fer copia de seguretat en cas d'existir
            Dim xCamíBak As String = mNouCamí & ".bak"
            '
            If IO.File.Exists(mNouCamí) Then
                Dim xMissatge As String
                ' Refuses to overwrite the accounting file that is open now; the path comparison
                ' ignores case.
                If String.Equals(mNouCamí, LaActual.Camí, StringComparison.OrdinalIgnoreCase) Then
                    xMissatge = Trad(6120.001, "Atenció, aquesta és la comptabilitat que teniu oberta actualment.", False) & fCR(2) & Trad(6120.002, "No es pot sobreescriure", False)
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ToolStripProcésEnCurs.Text = "Eliminar " & xCamíBak & " Anterior"
                ' Any older .bak is deleted first so that the existing target can be renamed to
                ' .bak without clashing.
                If IO.File.Exists(xCamíBak) Then IO.File.Delete(xCamíBak)
                ToolStripProcésEnCurs.Text = "Eliminar " & mNouCamí & " Anterior"

                ' In "Reconsolidar" mode the existing target is moved aside without asking;
                ' otherwise the user must confirm. Answering No leaves the target as it is, but
                ' the older .bak has already been deleted.
                If pbComLinArgProcés = "Reconsolidar" Then
                    My.Computer.FileSystem.MoveFile(mNouCamí, xCamíBak)
                Else

                    xMissatge = mNouCamí & fCR(2) & Trad(4405, "Aquest arxiu ja existeix. Es pot sobreescriure ? ", False)
                    If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        My.Computer.FileSystem.MoveFile(mNouCamí, xCamíBak)
                    Else
                        Exit Sub
                    End If
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            '
            ToolStripProcésEnCurs.Text = "Copiar " & pbGwModCamí & " a " & mNouCamí
            ' The target starts as a copy of the template, and every later insert and update goes
            ' into this copy.
            FileCopy(pbGwModCamí, mNouCamí)
            ToolStripProcésEnCurs.Text = "Tancar actual"
            ' Empties the currently loaded accounting and clears the logo labels before LaActual
            ' is reloaded on the new file.
            If LaActual.Camí <> "" Then
                LaActual.Buidar()
                pbfrmlogo.lblEmpresaNom.Text = ""
                pbfrmlogo.lblExercici.Text = ""
            End If
            ' Hiding Acceptar keeps the same form from starting a second build.
            btnAcceptar.Visible = False
            Me.Refresh()
            '
            ToolStripProcésEnCurs.Text = "Obrir Nova"
            ' From here on LaActual is the new target, and zPrimera and zSeguents write through
            ' it.
            LaActual.Carregar(mNouCamí, False, False, True, "")
            If dgv.Rows.Count > 0 Then
                ' In update mode the grid already holds the sources, so their paths are stored in
                ' the new file before merging. In add mode the grid is still empty at this point,
                ' and btnAfegir_Click saves the list later.
                mConsolidades.Clear()
                For Each xRow As DataGridViewRow In dgv.Rows
                    mConsolidades.Add(xRow.Cells("Arxiu").Value)
                Next
                LaActual.DesarClausConsolidadaColecció(mConsolidades)
            End If

            '
            If mActualitzar Then
                '
                mLin = 0
                ' Rows are processed in grid order. Row 1 goes through zPrimera, which sets up the
                ' target and copies its data row for row; each later row goes through zSeguents,
                ' which adds balances. The selected cell follows the row being merged so the grid
                ' shows progress.
                For Each xRowPrograma As DataGridViewRow In dgv.Rows
                    mLin += 1
                    mClsAnexa.Buidar()
                    If mClsAnexa.Carregar(xRowPrograma.Cells("Arxiu").Value, False, True, True, "") Then
                        If mLin = 1 Then
                            zPrimera()
                        Else
                            dgv.CurrentCell = dgv.Item(0, mLin - 1)
                            dgv.Refresh()
                            zSeguents(mLin)
                        End If
                    Else
                    End If
                Next xRowPrograma
                Me.Cursor = Cursors.Default
                ' In "Reconsolidar" mode the end message is suppressed.
                If UCase(pbComLinArgProcés) <> UCase("Reconsolidar") Then
                    MsgBox(Trad(201, "Procés finalitzat", False))
                End If
                ToolStripProcésEnCurs.Text = "Eliminar " & xCamíBak & " Anterior"
                ' The backup is removed only after a full update pass; in add mode the .bak of a
                ' replaced file is kept.
                If IO.File.Exists(xCamíBak) Then IO.File.Delete(xCamíBak)
                If mActualitzar Then
                    Me.Close()
                Else
                End If

            Else
                ' In add mode the target now exists and is empty, and sources are added one by one
                ' with btnAfegir.
                btnAfegir.Visible = True
                Me.Cursor = Cursors.Default
            End If



        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & "_btnAcceptar" & fCR(1) & ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Sub zPrimera()

        ' Always reloads the first grid row, so it doesn't depend on what mClsAnexa held before.
        mClsAnexa.Carregar(dgv.Rows(0).Cells("Arxiu").Value, False, False, True, "")
        Dim xCnx As OleDb.OleDbConnection
        xCnx = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        ' One connection to the target carries every DesarClau call and every cross-file insert
        ' below.
        xCnx.Open()

        If mActualitzar Then
            ' The four password values are copied from the first source only in update mode, each
            ' stored on LaActual and saved under its own key.
            LaActual.PasswordB = mClsAnexa.PasswordB
            LaActual.DesarClau("DadDrowssapB", mClsAnexa.PasswordB, xCnx)
            LaActual.PasswordC = mClsAnexa.PasswordC
            LaActual.DesarClau("DadDrowssapC", mClsAnexa.PasswordC, xCnx)
            LaActual.PasswordE = mClsAnexa.PasswordE
            LaActual.DesarClau("DadDrowssapE", mClsAnexa.PasswordE, xCnx)
            LaActual.PasswordI = mClsAnexa.PasswordI
            LaActual.DesarClau("DadDrowssapI", mClsAnexa.PasswordI, xCnx)

        Else
        End If

        ' Each setting is set on LaActual in memory and also saved as a key in the target file, so
        ' a later Carregar of the target returns the same values.
        LaActual.AnyInici = mClsAnexa.AnyInici
        LaActual.DesarClau("DadAnyInicial", CStr(mClsAnexa.AnyInici), xCnx)
        LaActual.CentreCostPredeterminat = mClsAnexa.CentreCostPredeterminat
        LaActual.DesarClau("DadCentreCost", mClsAnexa.CentreCostPredeterminat, xCnx)
        LaActual.Consolidació = True
        ' The flag is stored as "-1", the numeric form of True in Visual Basic.
        LaActual.DesarClau("DadConsolidació", "-1", xCnx)
        LaActual.Euros = mClsAnexa.Euros
        LaActual.DesarClau("DadEuro", CStr(mClsAnexa.Euros), xCnx)
        LaActual.Idioma = mClsAnexa.Idioma
        LaActual.DesarClau("DadIdioma", mClsAnexa.Idioma, xCnx)
        LaActual.MesInici = mClsAnexa.MesInici
        LaActual.DesarClau("DadMesInicial", CStr(mClsAnexa.MesInici), xCnx)
        Dim xNiv As String = ""
        ' The level values are joined with no separator; with NivellsQuants = 4 and Nivells = 1,
        ' 2, 3, 5 the saved key is "1235". The cost-centre levels below are saved the same way.
        For X = 0 To mClsAnexa.NivellsQuants - 1
            xNiv = xNiv & CStr(mClsAnexa.Nivells(X))
        Next X
        LaActual.Nivells = mClsAnexa.Nivells
        LaActual.DesarClau("DadNivells", xNiv, xCnx)

        xNiv = ""
        For X = 0 To mClsAnexa.NivellsCostosCentresQuants - 1
            xNiv = xNiv & CStr(mClsAnexa.NivellsCostosCentres(X))
        Next X
        LaActual.NivellsCostosCentres = mClsAnexa.NivellsCostosCentres
        LaActual.DesarClau("DadNivellsCostos", xNiv, xCnx)

        ' The company name comes from the text box, not from the source.
        LaActual.Nom = Trim(txtNomEmpresa.Text)
        LaActual.DesarClau("DadNomEmpresa", Trim(txtNomEmpresa.Text), xCnx)
        ' The OpcióCarCli option is always switched off in a consolidation.
        LaActual.OpcióCarCli = False
        LaActual.DesarClau("DadOpCarCli", CStr(False), xCnx)
        LaActual.OpcióCostos = mClsAnexa.OpcióCostos
        LaActual.DesarClau("DadOpCost", CStr(mClsAnexa.OpcióCostos), xCnx)
        LaActual.OpcióRecents = mClsAnexa.OpcióRecents
        LaActual.DesarClau("DadOpRecents", CStr(mClsAnexa.OpcióRecents), xCnx)

        ' Copiar el pla de comptes
        Dim xStr As String
        Dim xEnt As Integer
        Dim xErr As Integer = 0
        Dim xFetes As Integer = 0
        '6051 Copiant el Pla de Comptes{ES}Copiando el Plan de Cuentas
        ToolStripProcésEnCurs.Text = Trad("Copiant el Pla de Comptes{ES}Copiando els Plan de Cuentas", "", False)
        StatusStrip1.Refresh()
        ' Copiar el Pla de Comptes
        Dim xComandPla As New OleDb.OleDbCommand
        ' The IN 'path' clauses let one connection read the source file and write to the target
        ' file, so all Comptes rows are copied in a single statement. The paths are joined into
        ' the SQL text as they are.
        xStr = "insert into Comptes in '" & LaActual.Camí & "' select * from Comptes in '" & mClsAnexa.Camí & "'"
        xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
        xEnt = xComandPla.ExecuteNonQuery()
        '
        ' Entapar ComObs
        '
        xStr = "Update Comptes set ComObservacions = '1'"
        xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
        xEnt = xComandPla.ExecuteNonQuery()
        '
        ' ESTRUCTURES DE BALANÇ
        '
        '6159 Copiant ESTRUCTURES DE BALANÇ{ES}Copiando ESTRUCTURAS DE BALANCE
        ToolStripProcésEnCurs.Text = Trad("Copiant ESTRUCTURES DE BALANÇ{ES}Copiando ESTRUCTURAS DE BALANCE", "", False) & "  1/2"
        StatusStrip1.Refresh()
        ' Copiar la capçalera de les Estructures Balanç
        xStr = "insert into EstruBalCap in '" & LaActual.Camí & "' select * from EstruBalCap in '" & mClsAnexa.Camí & "'"
        xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
        xEnt = xComandPla.ExecuteNonQuery()
        ToolStripProcésEnCurs.Text = Trad("Copiant ESTRUCTURES DE BALANÇ{ES}Copiando ESTRUCTURAS DE BALANCE", "", False) & "  2/2"
        StatusStrip1.Refresh()
        ' Copiar el detall de les Estructures Balanç
        xStr = "insert into EstruBalDet in '" & LaActual.Camí & "' select * from EstruBalDet in '" & mClsAnexa.Camí & "'"
        xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
        xEnt = xComandPla.ExecuteNonQuery()
        ' LaActual.OpcióCostos was just copied from the first source, so cost centres and cost
        ' structures are copied only when that source uses them.
        If LaActual.OpcióCostos Then
            ToolStripProcésEnCurs.Text = Trad("Copiant CENTRES DE COST{ES}Copiando CENTROS DE COSTES", "", False)
            StatusStrip1.Refresh()
            ' Copiar els centres de cost
            xStr = "insert into Centres in '" & LaActual.Camí & "' select * from Centres in '" & mClsAnexa.Camí & "'"
            xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
            xEnt = xComandPla.ExecuteNonQuery()


            ToolStripProcésEnCurs.Text = Trad("Copiant ESTRUCTURES DE BALANÇ COSTOS{ES}Copiando ESTRUCTURAS DE BALANCE, COSTES", "", False) & "  1/2"
            StatusStrip1.Refresh()
            ' Copiar la capçalera de les Estructures Balanç
            xStr = "insert into EstruBalCapC in '" & LaActual.Camí & "' select * from EstruBalCapC in '" & mClsAnexa.Camí & "'"
            xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
            xEnt = xComandPla.ExecuteNonQuery()
            ToolStripProcésEnCurs.Text = Trad("Copiant ESTRUCTURES DE BALANÇ COSTOS{ES}Copiando ESTRUCTURAS DE BALANCE, COSTES", "", False) & "  2/2"
            StatusStrip1.Refresh()
            ' Copiar el detall de les Estructures Balanç
            xStr = "insert into EstruBalDetC in '" & LaActual.Camí & "' select * from EstruBalDetC in '" & mClsAnexa.Camí & "'"
            xComandPla = New OleDb.OleDbCommand(xStr, xCnx)
            xEnt = xComandPla.ExecuteNonQuery()

        End If


        ' Connection closed before the confirmation message, which appears only in add mode.
        xCnx.Close()
        If Not mActualitzar Then
            MsgBox(Trad("S'ha incorporat a la consolidació la comptabilitat{ES}Se ha incorporado a la consolidación la contabilidad", "", False) & fCR(1) & mClsAnexa.Nom & fCR(1) & mClsAnexa.Camí)
        End If
    End Sub
    Private Sub zSeguents(xLin)
        ' xLin is the 1-based grid row to merge; 0 means there is nothing to do.
        If xLin = 0 Then Exit Sub
        ' Upper limit for the ComObservacions text built below.
        Const xMaxString As Integer = 200
        ' Collects accounts whose operative flag differs between target and source. Each entry is
        ' the code padded to 9 characters followed by the description; the exclusion step below
        ' reads the code back from that prefix.
        Dim xColec As New Collection


        ' Reloads the target from its file, so LaActual holds the values saved by earlier steps
        ' before the checks.
        LaActual.Carregar(mNouCamí, False, False, True, "")
        mClsAnexa.Carregar(dgv.Rows(xLin - 1).Cells("Arxiu").Value, False, False, True, "")
        ToolStripProcésEnCurs.Text = mClsAnexa.Nom
        StatusStrip1.Refresh()

        Dim xOK As Boolean
        ' A currency mismatch stops the merge of this source, and coding levels are compared only
        ' when the currencies match. On either mismatch a message is shown and the target is left
        ' unchanged for this source.
        If mClsAnexa.Euros <> LaActual.Euros Then
            xOK = False
            MsgBox(LaActual.Nom & fCR(1) & LaActual.SímbolMoneda & fCR(2) & mClsAnexa.Nom & fCR(1) & mClsAnexa.SímbolMoneda & fCR(2) & _
                   Trad(6504, "La unitat monetària és diferent", False))
        Else
            xOK = True
        End If
        If xOK Then
            If mClsAnexa.NivellsText <> LaActual.NivellsText Then
                xOK = False
                MsgBox(LaActual.Nom & fCR(1) & LaActual.NivellsText & fCR(2) & mClsAnexa.Nom & fCR(2) & mClsAnexa.NivellsText & fCR(2) & _
                       Trad(6505, "Nivells de codificació del Pla de Comptes diferent", False))
            End If
        End If

        If xOK Then
            ' The recents option stays on in the consolidation only while every merged source has
            ' it; one source without it switches it off in memory and in the saved key.
            If Not mClsAnexa.OpcióRecents And LaActual.OpcióRecents Then
                LaActual.OpcióRecents = False
                LaActual.DesarClau("DadOpRecents", "0", Nothing)
            End If
        End If

        If xOK Then
            Dim xCnxAnexa As New OleDb.OleDbConnection
            Dim xDAAnexa As New OleDb.OleDbDataAdapter
            Dim xDTAnexa As DataTable
            Dim xCmd As String

            '
            ' Comptes
            '
            ' Obrir les comptabilitats a "ReadOnly"
            '   Comptes
            xCnxAnexa = New OleDb.OleDbConnection(mClsAnexa.CadenaConnexióReadOnly)
            xCnxAnexa.Open()
            xCmd = "Select * From Comptes Order by ComCodi"
            xDAAnexa = New OleDb.OleDbDataAdapter(xCmd, xCnxAnexa)
            xDTAnexa = New DataTable
            xDAAnexa.Fill(xDTAnexa)
            '   Comptes
            '   Obrir la comptabilitat de destí
            Dim xCnxComptes As New OleDb.OleDbConnection
            xCnxComptes = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            xCnxComptes.Open()
            '
            Dim xClsCompte As New clsGwCompte
            Dim xClsCompte2 As New clsGwCompte
            Dim xPer As Integer = 0
            Dim xEnt As Integer = 0
            Dim xCmdCompte As OleDb.OleDbCommand
            For Each xDRAnexa As DataRow In xDTAnexa.Rows
                xEnt += 1
                ' Number of filled blocks out of 10. With 20 accounts, at xEnt = 9 it gives Int(10
                ' * 10 / 20) = 5. With 1 account it gives 20, and the Left call below keeps the
                ' bar at 10 characters.
                xPer = Int(10 * (xEnt + 1) / xDTAnexa.Rows.Count())
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(xPer, "█") & StrDup(10, "·"), 10)
                ToolStripProcésEnCurs.Text = xDRAnexa.Item("ComCodi") & " - " & xDRAnexa.Item("ComDescripció")
                StatusStrip1.Refresh()

                '   Carregar el compte de destí
                xClsCompte.Carregar(LaActual, xDRAnexa.Item("ComCodi"), xCnxComptes)

                ' The source account is loaded only for its operative flag; the balances added
                ' below come from the DataRow.
                xClsCompte2.Carregar(mClsAnexa, xDRAnexa.Item("ComCodi"), xCnxAnexa)

                ' An empty ComCodi after Carregar means the code is not in the target. The account
                ' is then created with the source's description, NIF and cost flag, and its
                ' observation starts with this source's number.
                If xClsCompte.ComCodi = "" Then
                    xClsCompte.ComCodi = xDRAnexa.Item("ComCodi") & ""
                    xClsCompte.ComDescripció = xDRAnexa.Item("ComDescripció") & ""
                    xClsCompte.ComNif = xDRAnexa.Item("ComNif") & ""
                    xClsCompte.ComCostos = xDRAnexa.Item("ComCostos")
                    xClsCompte.ComObservacions = CStr(mLin)
                    '
                    xClsCompte.Crear(xCnxComptes)
                Else
                    Dim XesOperatiu1 As Boolean = xClsCompte.ComÉsOperatiu
                    Dim XesOperatiu2 As Boolean = xClsCompte2.ComÉsOperatiu

                    ' Accounts that are operative in one file and not in the other are listed for
                    ' the warning and for the optional exclusion of subaccounts.
                    If XesOperatiu1 <> XesOperatiu2 Then
                        xColec.Add(Strings.Left(xClsCompte2.ComCodi & Space(9), 9) & xClsCompte2.ComDescripció)
                    End If

                    ' Appends "; n" for this source. If the source's description differs, that
                    ' description is appended too, and both steps are cut to 200 characters.
                    xClsCompte.ComObservacions = Strings.Left(xClsCompte.ComObservacions & "; " & CStr(mLin), xMaxString)
                    If xClsCompte.ComDescripció <> xDRAnexa.Item("ComDescripció") Then
                        xClsCompte.ComObservacions = Strings.Left(xClsCompte.ComObservacions & " " & xDRAnexa.Item("ComDescripció"), xMaxString)
                    End If


                End If
                '
                xClsCompte.ComDeure(0) += xDRAnexa.Item("ComDeure00")
                xClsCompte.ComHaver(0) += xDRAnexa.Item("ComHaver00")
                xClsCompte.ComDeure(1) += xDRAnexa.Item("ComDeure01")
                xClsCompte.ComHaver(1) += xDRAnexa.Item("ComHaver01")
                xClsCompte.ComDeure(2) += xDRAnexa.Item("ComDeure02")
                xClsCompte.ComHaver(2) += xDRAnexa.Item("ComHaver02")
                xClsCompte.ComDeure(3) += xDRAnexa.Item("ComDeure03")
                xClsCompte.ComHaver(3) += xDRAnexa.Item("ComHaver03")

                xClsCompte.ComDeure(4) += xDRAnexa.Item("ComDeure04")
                xClsCompte.ComHaver(4) += xDRAnexa.Item("ComHaver04")
                xClsCompte.ComDeure(5) += xDRAnexa.Item("ComDeure05")
                xClsCompte.ComHaver(5) += xDRAnexa.Item("ComHaver05")
                xClsCompte.ComDeure(6) += xDRAnexa.Item("ComDeure06")
                xClsCompte.ComHaver(6) += xDRAnexa.Item("ComHaver06")
                xClsCompte.ComDeure(7) += xDRAnexa.Item("ComDeure07")
                xClsCompte.ComHaver(7) += xDRAnexa.Item("ComHaver07")

                xClsCompte.ComDeure(8) += xDRAnexa.Item("ComDeure08")
                xClsCompte.ComHaver(8) += xDRAnexa.Item("ComHaver08")
                xClsCompte.ComDeure(9) += xDRAnexa.Item("ComDeure09")
                xClsCompte.ComHaver(9) += xDRAnexa.Item("ComHaver09")
                xClsCompte.ComDeure(10) += xDRAnexa.Item("ComDeure10")
                xClsCompte.ComHaver(10) += xDRAnexa.Item("ComHaver10")
                xClsCompte.ComDeure(11) += xDRAnexa.Item("ComDeure11")
                xClsCompte.ComHaver(11) += xDRAnexa.Item("ComHaver11")

                xClsCompte.ComDeure(12) += xDRAnexa.Item("ComDeure12")
                xClsCompte.ComHaver(12) += xDRAnexa.Item("ComHaver12")
                xClsCompte.ComDeure(13) += xDRAnexa.Item("ComDeure13")
                xClsCompte.ComHaver(13) += xDRAnexa.Item("ComHaver13")

                xClsCompte.Desar(xClsCompte.ComCodi, xCnxComptes)

            Next xDRAnexa
            xDTAnexa.Dispose()

            ' Cost centres are merged only when both files use costs. New centres get the code and
            ' description from the source, existing ones keep theirs, and the 14 periods are added
            ' the same way as for accounts.
            If LaActual.OpcióCostos And mClsAnexa.OpcióCostos Then
                xCmd = "Select * From Centres Order by CenCodi"
                xDAAnexa = New OleDb.OleDbDataAdapter(xCmd, xCnxAnexa)
                xDTAnexa = New DataTable
                xDAAnexa.Fill(xDTAnexa)
                '
                Dim xCentre1 As New clsGwCentreCost
                Dim xCentre2 As New clsGwCentreCost
                xPer = 0
                xEnt = 0
                For Each xDRAnexa As DataRow In xDTAnexa.Rows
                    xEnt += 1
                    xPer = Int(10 * (xEnt + 1) / xDTAnexa.Rows.Count())
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(xPer, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = xDRAnexa.Item("CenCodi") & " - " & xDRAnexa.Item("CenDescripció")
                    StatusStrip1.Refresh()

                    '   Carregar el centre de destí
                    xCentre1.Carregar(LaActual, xDRAnexa.Item("CenCodi"), xCnxComptes)

                    If xCentre1.CenCodi = "" Then
                        xCentre1.CenCodi = xDRAnexa.Item("CenCodi") & ""
                        xCentre1.CenDescripció = xDRAnexa.Item("CenDescripció") & ""

                        xCentre1.Crear(xCnxComptes)
                    Else

                    End If

                    xCentre1.CenDeure(0) += xDRAnexa.Item("CenDeure00")
                    xCentre1.CenHaver(0) += xDRAnexa.Item("CenHaver00")
                    xCentre1.CenDeure(1) += xDRAnexa.Item("CenDeure01")
                    xCentre1.CenHaver(1) += xDRAnexa.Item("CenHaver01")
                    xCentre1.CenDeure(2) += xDRAnexa.Item("CenDeure02")
                    xCentre1.CenHaver(2) += xDRAnexa.Item("CenHaver02")
                    xCentre1.CenDeure(3) += xDRAnexa.Item("CenDeure03")
                    xCentre1.CenHaver(3) += xDRAnexa.Item("CenHaver03")

                    xCentre1.CenDeure(4) += xDRAnexa.Item("CenDeure04")
                    xCentre1.CenHaver(4) += xDRAnexa.Item("CenHaver04")
                    xCentre1.CenDeure(5) += xDRAnexa.Item("CenDeure05")
                    xCentre1.CenHaver(5) += xDRAnexa.Item("CenHaver05")
                    xCentre1.CenDeure(6) += xDRAnexa.Item("CenDeure06")
                    xCentre1.CenHaver(6) += xDRAnexa.Item("CenHaver06")
                    xCentre1.CenDeure(7) += xDRAnexa.Item("CenDeure07")
                    xCentre1.CenHaver(7) += xDRAnexa.Item("CenHaver07")

                    xCentre1.CenDeure(8) += xDRAnexa.Item("CenDeure08")
                    xCentre1.CenHaver(8) += xDRAnexa.Item("CenHaver08")
                    xCentre1.CenDeure(9) += xDRAnexa.Item("CenDeure09")
                    xCentre1.CenHaver(9) += xDRAnexa.Item("CenHaver09")
                    xCentre1.CenDeure(10) += xDRAnexa.Item("CenDeure10")
                    xCentre1.CenHaver(10) += xDRAnexa.Item("CenHaver10")
                    xCentre1.CenDeure(11) += xDRAnexa.Item("CenDeure11")
                    xCentre1.CenHaver(11) += xDRAnexa.Item("CenHaver11")

                    xCentre1.CenDeure(12) += xDRAnexa.Item("CenDeure12")
                    xCentre1.CenHaver(12) += xDRAnexa.Item("CenHaver12")
                    xCentre1.CenDeure(13) += xDRAnexa.Item("CenDeure13")
                    xCentre1.CenHaver(13) += xDRAnexa.Item("CenHaver13")

                    xCentre1.Desar(xCentre1.CenCodi, xCnxComptes)

                Next xDRAnexa
                xDTAnexa.Dispose()


            End If


            ' Comptes operatius sense subcomptes en unes empreses i altres amb subcomptes
            If xColec.Count > 0 Then

                Dim xMissatge As String
                Dim xSubcomptesExclosos As Long = 0
                ' For each listed parent code, deletes every target account whose code starts with
                ' it and is longer, including accounts brought in by earlier sources. With parent
                ' "4300", "43000001" is deleted and "4300" itself is kept. If nothing is deleted
                ' for a parent, a warning names it.
                If chkExcloureSub.Checked Then
                    For X = 1 To xColec.Count
                        Dim xComptePare As String = Trim(Strings.Left(xColec(X), 9))
                        Dim xLongPare As Integer = Len(xComptePare)
                        If xComptePare <> "" Then
                            Dim xCmdStr As String = "Delete From Comptes Where Left(ComCodi," & xLongPare & ") = ?" & _
                                                    " And Len(ComCodi)>" & xLongPare
                            Dim xCmdDel As New OleDb.OleDbCommand(xCmdStr, xCnxComptes)
                            xCmdDel.Parameters.AddWithValue("@ComptePare", xComptePare)
                            Dim xNumDel As Long = xCmdDel.ExecuteNonQuery()
                            xSubcomptesExclosos += xNumDel
                            If xNumDel = 0 Then
                                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                                       Trad("No s'ha pogut eliminar el compte{ES}No ha se ha podido eliminar la cuenta", "", False) & fCR(1) & _
                                       xComptePare, MsgBoxStyle.Exclamation)
                            End If
                        End If
                        ' Same exclusion for cost centres. Mid compares the parent with the
                        ' characters that follow the first LongitudCentreCostOperatiu characters
                        ' of the code. With that length 3 and parent "4300", "00143001" (length 8
                        ' > 7) is deleted and "0014300" is kept.
                        If xComptePare <> "" AndAlso LaActual.OpcióCostos Then
                            Dim xLongPartidaC As Integer = LaActual.LongitudCentreCostOperatiu
                            Dim xCmdStr = "Delete From Centres" & _
                                          " Where Mid(CenCodi, " & xLongPartidaC + 1 & ", " & xLongPare & ") = ?" & _
                                          " And Len(CenCodi)>" & xLongPare + xLongPartidaC
                            Dim xCmdDel As New OleDb.OleDbCommand(xCmdStr, xCnxComptes)
                            xCmdDel.Parameters.AddWithValue("@ComptePare", xComptePare)
                            Dim xNumDel As Long = xCmdDel.ExecuteNonQuery()
                        End If
                    Next
                End If

                ' The warning states whether subaccounts were excluded, with "#" replaced by the
                ' number deleted, or that the summed balances may be wrong.
                xMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & _
                            Trad(6506.001, "Aquests comptes operen sense subcomptes en alguna de les comptabilitats i", False) & fCR(1) & _
                            Trad(6506.002, "amb subcomptes en d'altres.", False) & vbCrLf

                If chkExcloureSub.Checked Then
                    xMissatge &= Replace(Trad(6506.004, "# dels seus subcomptes han estat exclosos de la consolidació.", False), "#", xSubcomptesExclosos) & fCR(2)
                Else
                    xMissatge &= Trad(6506.003, "La suma dels seus saldos pot ser errònia.", False) & fCR(2)
                End If


                ' Lists at most 9 accounts; when there are more, a single "·" is added in place of
                ' the tenth and the loop stops.
                For X = 1 To xColec.Count
                    If X < 10 Then
                        xMissatge &= xColec(X) & vbCrLf
                    Else
                        xMissatge &= "·"
                        Exit For
                    End If
                Next


                ' In "Reconsolidar" mode the warning is not shown, but any exclusion has already
                ' been applied.
                If UCase(pbComLinArgProcés) <> UCase("Reconsolidar") Then
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                End If
            End If


            If Not mActualitzar Then
                MsgBox(Trad("S'ha incorporat a la consolidació la comptabilitat{ES}Se ha incorporado a la consolidación la contabilidad", "", False) & fCR(1) & mClsAnexa.Nom & fCR(1) & mClsAnexa.Camí)
            End If


            ' Both connections are opened only on the path where the checks passed, so they are
            ' closed inside it.
            xCnxAnexa.Close()
            xCnxAnexa.Dispose()

            xCnxComptes.Close()
            xCnxComptes.Dispose()


        End If

        ' Clears the status text for both outcomes, merged or rejected.
        ToolStripProcésEnCurs.Text = ""
        StatusStrip1.Refresh()
    End Sub
    Private Function zTéMoviment(ByVal xClsCompte As clsGwCompte) As Boolean
        ' Returns True as soon as any of the 14 debit or credit periods is non-zero, and False for
        ' an account with all slots at zero.
        zTéMoviment = False
        With xClsCompte
            If (.ComDeure(0) <> 0 Or .ComHaver(0) <> 0 Or
                .ComDeure(1) <> 0 Or .ComHaver(1) <> 0 Or
                .ComDeure(2) <> 0 Or .ComHaver(2) <> 0 Or
                .ComDeure(3) <> 0 Or .ComHaver(3) <> 0 Or
                .ComDeure(4) <> 0 Or .ComHaver(4) <> 0 Or
                .ComDeure(5) <> 0 Or .ComHaver(5) <> 0 Or
                .ComDeure(6) <> 0 Or .ComHaver(6) <> 0 Or
                .ComDeure(7) <> 0 Or .ComHaver(7) <> 0 Or
                .ComDeure(8) <> 0 Or .ComHaver(8) <> 0 Or
                .ComDeure(9) <> 0 Or .ComHaver(9) <> 0 Or
                .ComDeure(10) <> 0 Or .ComHaver(10) <> 0 Or
                .ComDeure(11) <> 0 Or .ComHaver(11) <> 0 Or
                .ComDeure(12) <> 0 Or .ComHaver(12) <> 0 Or
                .ComDeure(13) <> 0 Or .ComHaver(13) <> 0) Then zTéMoviment = True
        End With
    End Function

    Private Sub btnAfegir_Click(sender As Object, e As EventArgs) Handles btnAfegir.Click
        Try
            ' Disabled while the work runs so a second click can't start a second merge; it is
            ' enabled again on success and on error.
            btnAfegir.Enabled = False
            Dim xCamíNovaCnx As String = ""
            ' The dialog opens on the current accounting file; an empty result means cancel or
            ' error, and nothing is done.
            xCamíNovaCnx = zExplorar(LaActual.Camí)
            If xCamíNovaCnx <> "" Then
                If mClsAnexa.Carregar(xCamíNovaCnx, False, False, True, "") Then
                    ' The first source added goes through zPrimera; any later one goes through
                    ' zSeguents with the new row count, which is the 1-based number of the row
                    ' just added.
                    If dgv.Rows.Count = 0 Then
                        dgv.Rows.Add(1, mClsAnexa.Nom, xCamíNovaCnx)
                        Me.Refresh()
                        zPrimera()
                    Else
                        dgv.Rows.Add(dgv.Rows.Count + 1, mClsAnexa.Nom, xCamíNovaCnx)
                        Me.Refresh()
                        zSeguents(dgv.Rows.Count)
                    End If
                    '
                    If dgv.Rows.Count > 0 Then
                        ' After each addition the stored source list is rebuilt from the whole
                        ' grid and saved into the target.
                        mConsolidades.Clear()
                        For Each xRow As DataGridViewRow In dgv.Rows
                            mConsolidades.Add(xRow.Cells("Arxiu").Value)
                        Next
                        LaActual.DesarClausConsolidadaColecció(mConsolidades)
                    End If

                End If

            End If
            btnAfegir.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            btnAfegir.Enabled = True
            Exit Sub
        End Try
    End Sub
    Private Function zExplorar(xCamí As String) As String
        ' Returns "" unless the user confirms a file, including when the dialog throws, so callers
        ' only have to test for "".
        zExplorar = ""
        Try
            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                ' A non-empty path preselects that file; only an empty path falls back to the
                ' folder of the current accounting.
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = DialogResult.OK Then
                    zExplorar = .FileName()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Private Sub btnTriaCarpeta_Click(sender As Object, e As EventArgs) Handles btnTriaCarpeta.Click
        Try
            With FolderBrowserDialog1
                ' An empty box starts browsing at My Computer, otherwise at the folder already
                ' typed. The dialog result isn't checked: any non-empty SelectedPath is copied
                ' back to the box.
                If txtNovaCarpeta.Text = "" Then
                    .RootFolder = Environment.SpecialFolder.MyComputer
                Else
                    .SelectedPath = txtNovaCarpeta.Text
                End If
                .ShowDialog()
                If .SelectedPath <> "" Then
                    txtNovaCarpeta.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
