' Closes one accounting year and opens the next, either by creating a new database from the
' template at pbGwModCamí or by updating the opening entries of an existing next-year database.
' The form loads and shows the current accounting held in LaActual. On showing, it opens a
' read-only connection to the current database and checks that the year can be opened: the chart
' of accounts is not empty, every account has a zero balance, and the closing entries exist with
' the right date. btnAcceptar_Click then fills LaNova in stages: general data, simple tables,
' accounts, and opening entries that reverse the closing ones. It finally makes the new database
' the current one. mConnVella stays open from Me_Shown until the form closes. mConnNova is opened
' and closed inside the accept routine.
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class frmFinalExerciciObertura

    ''' <summary>
    ''' Set by the caller before the form is shown. True selects updating an existing next-year
    ''' database, chosen through a file dialog. False creates a new database from the template.
    ''' </summary>
    Public mActualització As Boolean = False
    ''' <summary>
    ''' Set to True in Me_Load and cleared again in Me_Shown.
    ''' </summary>
    Private mPrimeraActivació As Boolean = False
    ''' <summary>
    ''' Read-only connection to the current (old) database, opened in Me_Shown. It stays open so
    ''' that btnAcceptar_Click can read closing entries and accounts through it. It is closed in
    ''' Me_FormClosing.
    ''' </summary>
    Private mConnVella As New OleDbConnection
    Private mAdaptVella As OleDbDataAdapter
    Private mAssentVella As DataTable
    Private mComptesVella As DataTable
    ''' <summary>
    ''' Read-write connection to the new database. It is opened once the target file exists.
    ''' TraspassarTaulaSimple and the entry and account writers rely on it being open.
    ''' </summary>
    Private mConnNova As New OleDbConnection
    Private mSql As String
    Private mDR As OleDbDataReader
    Private mCmd As OleDbCommand
    Private mQuants As Long = 0
    ''' <summary>
    ''' Accumulates the text of the confirmation and warning boxes in update mode. Later checks
    ''' append to or replace it.
    ''' </summary>
    Private mMissatge As String

    ''' <summary>
    ''' Saves the window position and size under the form name, which Me_Load reads back next time.
    ''' It then closes whichever of the two connections is still open.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            modFuncions.FormSettingsDesar(Name, Left, Top, Width, Height)

            If mConnVella.State <> ConnectionState.Closed Then
                mConnVella.Close()
                mConnVella.Dispose()
            End If
            If mConnNova.State <> ConnectionState.Closed Then
                mConnNova.Close()
                mConnNova.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & _
                ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab key press, so Enter moves the focus to the next control instead of
    ''' reaching the control.
    ''' </summary>
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Restores the geometry saved on closing, keeping Top and Left within three quarters of the
    ''' screen limits pbXmax/pbYmax. It then translates the texts and fills the labels that describe
    ''' the current accounting.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            mPrimeraActivació = True

            Me.Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Only the direct children of the form are visited, not controls nested inside
            ' containers. A control whose Tag is empty keeps its designer text.
            Me.Text = Trad(Tag, Me.Text, True)
            If Me.Tag <> "" Then Me.Text = Trad(Tag, Text, False)

            For Each xControl As Object In Me.Controls
                If xControl.tag <> "" Then
                    xControl.text = Trad(xControl.Tag, xControl.Text, False)
                End If
            Next xControl

            ' The opening date is the day after the current year ends. A year ending on the last
            ' day of December opens on the first day of January.
            txtDataObertura.Text = CStr(LaActual.DataFi.AddDays(1))
            lblTaula.Text = ""
            lblNouCamí.Text = ""
            lblValorActual.Text = ""
            lblNomActual.Text = LaActual.Nom
            lblUbicacióActual.Text = LaActual.CarpetaUbicació
            lblNomArxiuActual.Text = LaActual.NomArxiu

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the preconditions once the form is visible, so message boxes appear over it. Each
    ''' failed check shows a message and closes the form. Exit Sub is needed after each Me.Close,
    ''' because Close does not stop the rest of the method from running.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            mPrimeraActivació = False

            ' obertura connexio
            mConnVella = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            ' This connection is left open on success and reused by btnAcceptar_Click.
            mConnVella.Open()
            mCmd = New OleDbCommand("SELECT Count(ComCodi) as xQuants From Comptes", mConnVella)
            ' NullToZero guards the count result before the comparison. An empty chart of accounts
            ' cancels the whole process.
            If NullToZero(mCmd.ExecuteScalar) = 0 Then
                MsgBox(Trad(3000.011, "El pla de comptes és buit.") & fCR(1) & _
                    Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                Me.Close()
                Exit Sub
            End If
            ' Column 13 holds the accumulated balance checked here. The difference is rounded to
            ' two decimals, so a debit of 100.004 against a credit of 100.001 leaves 0.003, which
            ' rounds to 0 and counts as settled.
            mSql = "SELECT Count(ComCodi) as xQuants From Comptes Where Round(ComDeure13 - ComHaver13, 2) <> 0"
            mCmd = New OleDbCommand(mSql, mConnVella)
            If NullToZero(mCmd.ExecuteScalar) <> 0 Then
                MsgBox(Trad(4409.001, "Encara hi ha Comptes amb saldo.") & fCR(1) & _
                    Trad(4409.002, "Cal haver fer previament el procés de TANCAMENT") & fCR(2) & _
                    Trad(3.002, "Procés cancel·lat"), MsgBoxStyle.Exclamation)
                Me.Close()
                Exit Sub
            End If
            ' Closing entries are those with AscTipus 'T'. Each must be dated exactly on
            ' LaActual.DataFi. If none exist, the closing process has not been run and opening is
            ' refused.
            mSql = "Select * From AssentCap Where AscTipus='T' Order by AscNúmero"
            mAdaptVella = New OleDbDataAdapter(mSql, mConnVella)
            mAssentVella = New DataTable
            mAdaptVella.Fill(mAssentVella)
            If mAssentVella.Rows.Count > 0 Then
                For Each xDR As DataRow In mAssentVella.Rows
                    If xDR("AscData") <> LaActual.DataFi Then
                        MsgBox(Trad(4410.001, "L'assentament de TANCAMENT núm.") & xDR("AscNúmero") & " · " & xDR("AscData") & fCR(1) & _
                            Trad(4410.002, "Té una data inapropiada.") & fCR(2) & _
                            Trad(3.002, "Procés cancelat"))
                        Me.Close()
                        Exit Sub
                    End If
                Next xDR
            Else
                MsgBox(Trad(4409.002, "Cal haver fer previament el procés de TANCAMENT") & fCR(2) & _
                Trad(3.002, "Procés cancelat"))
                Me.Close()
                Exit Sub
            End If
            ' Update mode asks for the target database and then runs the accept routine straight
            ' away, without waiting for a click. If the file dialog is cancelled, TriaArxiu
            ' returns an empty string, txtNouFitxer stays empty, and btnAcceptar_Click stops at
            ' its file-name check.
            If mActualització = True Then
                Dim xTitol As String
                Me.Text = Trad(1044.002, "Actualització de l'assentament d'obertura de la comptabil. del nou exercici")
                xTitol = Trad( _
                "Seleccioneu la comptabilitat on cal actualitzar l'assentament d'obertura{ES}" & _
                "Seleccione la contabilidad donde debe ser actualizado el asiento de apertura")
                lblNouCamí.Text = CStr(TriaArxiu(xTitol))
                lblNouCamí.Refresh()
                txtNovaCarpeta.Text = Carpeta(lblNouCamí.Text)
                txtNouFitxer.Text = Path.GetFileName(lblNouCamí.Text)
                Me.Refresh()
                btnAcceptar_Click(Nothing, Nothing)
            Else
                ' Creation mode proposes the current folder and a file name of "XXXX" followed by
                ' the year after DataFi's year, then waits for the company name.
                Me.Text = Trad(1044.001, "Creació d'una nova comptabilitat i traspàs de la informació d'obertura")
                txtNovaCarpeta.Text = lblUbicacióActual.Text
                txtNouFitxer.Text = "XXXX" & CStr(Year(LaActual.DataFi) + 1) & ".mdb"
                lblNouCamí.Text = Path.Combine(Trim(txtNovaCarpeta.Text), Trim(txtNouFitxer.Text))
                Me.Refresh()
                txtNomEmpresa.Focus()
            End If
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & _
                ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder browser at the chosen folder, or at the current accounting's folder when
    ''' none is typed. On OK it rebuilds the full target path from the folder and the file name.
    ''' </summary>
    Private Sub btnTriaCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnTriaCarpeta.Click
        Try
            With FolderBrowserDialog1
                .RootFolder = Environment.SpecialFolder.MyComputer
                If txtNovaCarpeta.Text = "" Then
                    .SelectedPath = LaActual.CarpetaUbicació
                Else
                    .SelectedPath = txtNovaCarpeta.Text
                End If
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtNovaCarpeta.Text = .SelectedPath
                    lblNouCamí.Text = Path.Combine(Trim(txtNovaCarpeta.Text), Trim(txtNouFitxer.Text))
                End If
            End With
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & _
                ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the next-year database in the stages named by xEtapa, which the final Catch reports
    ''' together with lblTaula so that a failure shows where it stopped. xNovaEsBuida is True when a
    ''' fresh copy of the template is filled. It is False when an existing database is updated, and
    ''' that flag selects the branch at each stage.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAcceptar.Click
        Dim xEtapa As String = ""
        Try
            ' The company name is only required when creating. In update mode it is taken from the
            ' chosen database.
            If txtNomEmpresa.Text = "" And mActualització = False Then
                txtNomEmpresa.Focus()
                Exit Sub
            End If
            If txtNouFitxer.Text = "" Then
                txtNouFitxer.Focus()
                Exit Sub
            End If
            Dim xNovaEsBuida As Boolean = True
            Dim xSql As String
            Dim xCmd As OleDbCommand
            Dim xQuants As Long
            ' LaNova is replaced on every run, so nothing from an earlier attempt carries over.
            LaNova = New clsGwComptabilitat
            If mActualització = True Then
                xEtapa = "Obrir Nova"
                ' A False result from Carregar ends the routine silently (see the Else further
                ' down).
                If LaNova.Carregar(lblNouCamí.Text, False, False, True) = True Then
                    txtNomEmpresa.Text = LaNova.Nom
                    mMissatge = Trad(1044.021, "Comptabilitat on s'actualitzarà l'assentament d'obertura:") & _
                        fCR(2) & LaNova.Nom & fCR(1) & Trad(19, "Exercici") & ": " & _
                        CStr(LaNova.DataInici) & " - " & CStr(LaNova.DataFi) & fCR(2)
                    ' The target must start in the same month, one year later. A current year
                    ' starting in month 7 of year Y accepts only a database starting in month 7 of
                    ' year Y+1.
                    If LaNova.AnyInici <> LaActual.AnyInici + 1 Or LaNova.MesInici <> LaActual.MesInici Then
                        MsgBox(mMissatge & _
                            Trad(1044.025, "El periode d'aquesta comptabilitat no és l'adequat"), _
                            MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' A different PGC (chart reference) is only a warning. The default button is
                    ' No, so pressing Enter cancels.
                    If LaNova.PGC & "" <> LaActual.PGC & "" Then
                        mMissatge = CStr(Trad(111, "ATENCIÓ !!") & _
                            fCR(2) & _
                            Trad(1044.023, "Les dues comptabilitats tenen diferent Pla General Comptable de referència.") & _
                            fCR(2) & _
                            Trad(6401.001, "Actual :") & " " & IIf(LaActual.PGC & "" = "", "???", LaActual.PGC) & _
                            fCR(1) & _
                            Trad(6401.002, "Nova :") & " " & IIf(LaNova.PGC & "" = "", "???", LaNova.PGC) & _
                            fCR(2) & _
                            Trad(202.001, "Voleu continuar ?"))
                        If MsgBox(mMissatge, _
                                MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or _
                                MsgBoxStyle.Exclamation) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If
                    ' The code structures must match. Missing parent accounts are later rebuilt by
                    ' cutting codes to the lengths in LaActual.Nivells, which only fit the target
                    ' if its levels are the same.
                    If LaNova.NivellsText <> LaActual.NivellsText Then
                        mMissatge = mMissatge & _
                        Trad(1044.026, "El Pla de Comptes de les compabilitats d'origen i destinació") & _
                        fCR(1) & _
                        Trad(1044.027, "tenen una estructura de codis diferent:") & _
                        fCR(2) & LaActual.Nom & " : " & LaActual.NivellsText & _
                        fCR(1) & LaNova.Nom & " : " & LaNova.NivellsText & _
                        fCR(2) & _
                        Trad(1044.024, "No es pot fer l'actualització de l'assentament d'obertura.")
                        MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' Counts opening-entry lines in the target whose account starts with 6 or 7
                    ' and that carry a cost centre. Any such line stops the automatic update, and
                    ' the message points to a new opening instead.
                    xSql = "SELECT Count(AsdIdDet) as xQuants " & _
                    "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                    "WHERE AscTipus='O' And (Left(AsdCompte,1)='6' Or Left(AsdCompte,1)='7') " & _
                    "And AsdCentreCost & '' <> ''"
                    mConnNova = New OleDbConnection(LaNova.CadenaConnexióReadOnly)
                    mConnNova.Open()
                    xCmd = New OleDbCommand(xSql, mConnNova)
                    xQuants = CLng(xCmd.ExecuteScalar)
                    mConnNova.Close()
                    mConnNova.Dispose()
                    If xQuants > 0 Then
                        mMissatge = Trad(1044.028, "A l'obertura d'aquesta comptabilitat hi ha assentaments a comptes de balanç") & _
                            fCR(1) & _
                            Trad(1044.029, "afectats per centres de cost.") & _
                            fCR(2) & _
                            Trad(1044.024, "No es pot fer l'actualització automàtica de l'assentament d'obertura.") & _
                            fCR(2) & _
                            Trad( _
                            "Caldrà crear una nova obertura sobre una nova comptabilitat i " & _
                            "annexionar els assentaments a la comptabilitat desitjada{ES}" & _
                            "Habrá que crear una nueva apertura sobre una nueva contabilidad y anexionar " & _
                            "los asientos a la contabilidad deseada")
                        MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' The accumulated description of the target database is shown once more with
                    ' the final Yes/No question. Default is No.
                    mMissatge &= Trad(1044.003, "Voleu actualitzar l'assentament d'obertura d'aquesta comptabilitat ?")
                    If MsgBox(mMissatge, _
                        MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        xNovaEsBuida = False
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                ' In creation mode the target must not exist yet. File.Copy below is called
                ' without overwrite and would fail on an existing file.
                If File.Exists(lblNouCamí.Text) = True Then
                    MsgBox(lblNouCamí.Text & fCR(2) & Trad(4405.011, "Aquest arxiu ja existeix."), _
                        MsgBoxStyle.Exclamation)
                    txtNouFitxer.Focus()
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            If xNovaEsBuida = True Then
                xEtapa = "Copiar buida"
                ' The template file becomes the new database. LaNova is then loaded from it so
                ' that later calls can use its connection strings.
                File.Copy(pbGwModCamí, lblNouCamí.Text)
                LaNova.Camí = lblNouCamí.Text
                xEtapa = "Obrir Nova"
                LaNova.Carregar(LaNova.Camí, False, False, True)
            End If
            ' From here on, every write to the new database goes through this connection, opened
            ' with the read-write connection string.
            mConnNova = New OleDbConnection(LaNova.CadenaConnexió)
            mConnNova.Open()

            Dim xAssentCap As clsGwAssentCap
            Dim xRowComptesAsCap As DataRow
            Dim xNumAssentsVellData As Long
            Dim xNumAssentsVellNum As Long
            Dim xCantAssentDet As clsGwAssentDet
            Dim xComptesAsCap As DataTable
            Dim xAdaptador As OleDbDataAdapter
            Dim xAdaptadorVella As OleDbDataAdapter
            Dim xQuantsCadaCop As Long

            If xNovaEsBuida = True Then
                xEtapa = "Arxiu de Dades Generals"
                lblTaula.Text = "DadesGenerals"
                lblTaula.Refresh()
                ' Copies each general-data key into the new database with these exceptions.
                ' Version, client-portfolio state and read-only flag keep the template's values,
                ' marked by the "@NoCal@" sentinel. The previous-file key gets the current file
                ' name, the company key gets the typed name, and the initial-year key gets the
                ' current year plus one. Key comparison is case-insensitive.
                mSql = "Select * From DadesGenerals order by DadClau"
                mAdaptVella = New OleDbDataAdapter(mSql, mConnVella)
                Dim xDadesGenerals As New DataTable
                mAdaptVella.Fill(xDadesGenerals)
                Dim xValor As String = ""
                Dim x As Object
                Dim xNoCal As Boolean
                For Each xDR As DataRow In xDadesGenerals.Rows
                    x = UCase(xDR("DadClau") & "")
                    xNoCal = (x = UCase("DadVersió")) OrElse (x = UCase("DadCarCliSituació")) OrElse _
                    (x = UCase("DadOpNomésConsulta"))
                    If xNoCal = True Then
                        xValor = "@NoCal@"
                    Else
                        xNoCal = (x = UCase("DadNomArxiuExerciciAnterior"))
                        If xNoCal = True Then
                            xValor = LaActual.NomArxiu & ""
                        Else
                            xNoCal = (x = UCase("DadNomEmpresa"))
                            If xNoCal = True Then
                                xValor = Trim(txtNomEmpresa.Text)
                            Else
                                xNoCal = (x = UCase("DadAnyInicial"))
                                If xNoCal = True Then
                                    xValor = CStr(LaActual.AnyInici + 1)
                                Else
                                    xValor = xDR("DadValor") & ""
                                End If
                            End If
                        End If
                    End If
                    If xValor <> "@NoCal@" Then
                        Call EscrDadGen( _
                            "DadesGenerals", "DadClau", "DadValor", _
                            CStr(xDR("DadClau")), xValor, LaNova, False)
                    End If
                Next xDR
                ' Actualitzacio del nom assignat a LaNova.Empresa
                LaNova.Carregar(LaNova.Camí, False, True, True)
                ' Each of these tables is copied whole from the current file. A failure is
                ' reported by TraspassarTaulaSimple and the remaining tables are still copied.
                Call TraspassarTaulaSimple("BOComptes", _
                    "Assignació dels Comptes a les Partides" & _
                    " dels Comptes Anuals Oficials")
                Call TraspassarTaulaSimple("DadesFiscals", _
                    "Dades d'Identificació Fiscal")
                Call TraspassarTaulaSimple("DadesAuxNif", _
                    "Dades Auxiliars d'Identificació Fiscal")
                Call TraspassarTaulaSimple("Diaris", _
                    "Diaris")
                Call TraspassarTaulaSimple("Excepcionals", _
                    "Assignació dels Comptes especials")
                Call TraspassarTaulaSimple("PreAssentCap", _
                    "Assentaments predefinits (Capçalera)")
                Call TraspassarTaulaSimple("PreAssentDet", _
                    "Assentaments predefinits (Detall)")
                Call TraspassarTaulaSimple("Tecles", _
                    "Tecles de Funció ( F2 - F12 )")
                Call TraspassarTaulaSimple("TipusIva", _
                    "Taula de Tipus d'Iva")
                Call TraspassarTaulaSimple("EstruBalCap", _
                    "Estructures de Balanç (Capçalera)")
                Call TraspassarTaulaSimple("EstruBalDet", _
                    "Estructures de Balanç (Detall)")
                Call TraspassarTaulaSimple("CCBancs", "Bancs")
                ' Cost-balance structures exist only when cost management is enabled in the
                ' current accounting.
                If LaActual.OpcióCostos = True Then
                    Call TraspassarTaulaSimple("EstruBalCapC", _
                        "Estructures de Balanç de Costos (Capçalera)")
                    Call TraspassarTaulaSimple("EstruBalDetC", _
                        "Estructures de Balanç de Costos (Detall)")
                End If
                ' Collection due dates are copied only when the client portfolio is off. With the
                ' portfolio on, the data is moved later by a separate process (see the message
                ' further down). The copied rows lose their link to an entry line, since the old
                ' entry lines are not brought over.
                If LaActual.OpcióVencimCobr = True And LaActual.OpcióCarCli = False Then
                    xEtapa = "Venciments de combraments"
                    Call TraspassarTaulaSimple("VencimCobr", xEtapa)
                    xSql = "Update VencimCobr Set VenCobAsdIdDet = 0"
                    xCmd = New OleDbCommand(xSql, mConnNova)
                    xQuants = xCmd.ExecuteNonQuery
                End If
                If LaActual.OpcióVencimPaga = True Then
                    xEtapa = "Venciments de pagaments"
                    Call TraspassarTaulaSimple("VencimPaga", xEtapa)
                    xSql = "Update VencimPaga Set VenPagAsdIdDet = 0"
                    xCmd = New OleDbCommand(xSql, mConnNova)
                    xQuants = xCmd.ExecuteNonQuery
                End If
            End If
            ' When creating, the whole chart is copied and all fourteen debit/credit pairs, 00 to
            ' 13, are zeroed, because balances are built again from the new year's entries.
            xEtapa = "Pla de Comptes"
            lblTaula.Text = "Comptes"
            lblTaula.Refresh()
            If xNovaEsBuida Then
                Call TraspassarTaulaSimple("Comptes", xEtapa)
                xSql = "Update Comptes Set " & _
                    "ComDeure00 = 0, ComHaver00 = 0, " & _
                    "ComDeure01 = 0, ComHaver01 = 0, " & _
                    "ComDeure02 = 0, ComHaver02 = 0, " & _
                    "ComDeure03 = 0, ComHaver03 = 0, " & _
                    "ComDeure04 = 0, ComHaver04 = 0, " & _
                    "ComDeure05 = 0, ComHaver05 = 0, " & _
                    "ComDeure06 = 0, ComHaver06 = 0, " & _
                    "ComDeure07 = 0, ComHaver07 = 0, " & _
                    "ComDeure08 = 0, ComHaver08 = 0, " & _
                    "ComDeure09 = 0, ComHaver09 = 0, " & _
                    "ComDeure10 = 0, ComHaver10 = 0, " & _
                    "ComDeure11 = 0, ComHaver11 = 0, " & _
                    "ComDeure12 = 0, ComHaver12 = 0, " & _
                    "ComDeure13 = 0, ComHaver13 = 0"
                xCmd = New OleDbCommand(xSql, mConnNova)
                xQuants = xCmd.ExecuteNonQuery
            Else
                ' When updating, only the accounts used in closing entries are needed. The query
                ' can return the same code many times, but the existence check below creates each
                ' account only once.
                xSql = "SELECT ComCodi " & _
                    "FROM " & _
                    "(AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " & _
                    "INNER JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi " & _
                    "WHERE AscTipus='T'"
                mAdaptVella = New OleDbDataAdapter(xSql, mConnVella)
                mComptesVella = New DataTable
                mAdaptVella.Fill(mComptesVella)
                Dim xCodi As String
                Dim xC As New clsGwCompte
                Dim xCpt As clsGwCompte
                Dim xCodiSup As String
                Dim xSup As Integer
                For Each xDR As DataRow In mComptesVella.Rows
                    xCodi = CStr(xDR("ComCodi") & "")
                    lblValorActual.Text = xCodi
                    lblValorActual.Refresh()
                    If xCodi <> "" Then
                        ' xC.ComCodi stays empty when the code is not found in the target. That
                        ' empty value is the signal to create the account from the copy in the
                        ' current database.
                        xC.Carregar(LaNova, xCodi, mConnNova)
                        If xC.ComCodi = "" Then
                            xCpt = New clsGwCompte
                            xCpt.Carregar(LaActual, xCodi, mConnVella)
                            xC.ComCodi = xCpt.ComCodi
                            xC.ComDescripció = CStr(xCpt.ComDescripció & "")
                            xC.ComObservacions = CStr(xCpt.ComObservacions & "")
                            xC.ComNif = CStr(xCpt.ComNif & "")
                            xC.ComCostos = xCpt.ComCostos
                            xC.Crear(Nothing)

                            ' Creacio del supeditats
                            xSup = CInt(xCpt.ComNivell)
                            If xSup > 0 Then
                                For xNc As Integer = xSup - 1 To 0 Step -1
                                    xCodiSup = Microsoft.VisualBasic.Left(xCodi, LaActual.Nivells(xNc))
                                    xC.Carregar(LaNova, xCodiSup, mConnNova)
                                    If xC.ComCodi = "" Then
                                        xCpt.Carregar(LaActual, xCodiSup, mConnVella)
                                        If xCpt.ComCodi <> "" Then
                                            xC.ComCodi = xCpt.ComCodi
                                            xC.ComDescripció = CStr(xCpt.ComDescripció & "")
                                            xC.ComObservacions = CStr(xCpt.ComObservacions & "")
                                            xC.ComNif = CStr(xCpt.ComNif & "")
                                            xC.ComCostos = xCpt.ComCostos
                                            xC.Crear(Nothing)
                                        End If
                                    End If
                                Next xNc
                            End If
                        End If
                    End If
                Next
            End If
            ' Opening entries mirror the closing entries, read ordered by entry number and line.
            xEtapa = "Assentament d'Obertura"
            lblTaula.Text = "AssentCap / AssentDet"
            lblTaula.Refresh()
            Dim xTaulaAsCap As New DataTable
            If xNovaEsBuida = True Then
                ' Creation mode: every distinct closing-entry number starts a new opening header,
                ' numbered 1, 2, 3 in order and dated on the new year's first day. Closing entries
                ' 57 and 58 become opening entries 1 and 2.
                xSql = "SELECT AssentDet.*, AssentCap.AscTipus, AssentCap.AscNúmero " & _
                    "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                    "Where AscTipus='T' " & _
                    "Order by AscNúmero, AsdLínia"
                xAdaptadorVella = New OleDbDataAdapter(xSql, mConnVella)
                xAdaptadorVella.Fill(xTaulaAsCap)
                Dim xTaulaAsDet As DataTable = xTaulaAsCap
                xNumAssentsVellData = 0
                xNumAssentsVellNum = 0
                xAssentCap = New clsGwAssentCap
                With xAssentCap
                    .Buidar()
                    .ClsComptabilitat = LaNova
                    .AscData = LaNova.DataInici
                    .AscTipus = "O"
                    .AscDescripció = Trad(4400.001, "Obertura general")
                End With
                xCantAssentDet = New clsGwAssentDet
                With xCantAssentDet
                    .Buidar()
                    .clsAssentCap = xAssentCap
                    .AsdDescripció = Trad(4400.001, "Obertura general")
                End With
                lblBarraProgrés.Visible = True
                xQuants = 0
                For Each xDR As DataRow In xTaulaAsDet.Rows
                    xQuants += 1
                    ' The progress bar is 25 characters: filled blocks for the share done, padded
                    ' with dots. After 4 of 10 rows, Int(25*4/10) = 10 blocks followed by 15 dots.
                    xQuantsCadaCop = CLng(Int((25 * xQuants) / xTaulaAsDet.Rows.Count))
                    lblBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(CInt(xQuantsCadaCop), "█") & _
                        StrDup(25, "·"), 25)
                    lblBarraProgrés.Refresh()
                    If xNumAssentsVellData <> xDR("AscNúmero") Then
                        xNumAssentsVellNum = xNumAssentsVellNum + 1
                        xNumAssentsVellData = CLng(xDR("AscNúmero"))
                        xAssentCap.AscNúmero = xNumAssentsVellNum
                        xAssentCap.CrearNouAssentCap()
                    End If
                    lblValorActual.Text = CStr(xNumAssentsVellNum) & "." & xDR("AsdLínia") & _
                    "  -  " & xDR("AsdCompte")
                    lblValorActual.Refresh()
                    ' Resetting the id makes each line a new record, since the same detail object
                    ' is reused for every row.
                    xCantAssentDet.AsdIdDet = 0
                    xCantAssentDet.AsdIdCap = xAssentCap.AscIdCap
                    xCantAssentDet.AsdLínia = CDbl(xDR("AsdLínia"))
                    xCantAssentDet.AsdCompte = CStr(xDR("AsdCompte") & "")
                    xCantAssentDet.AsdCentreCost = CStr(xDR("AsdCentreCost") & "")
                    ' Debit and credit are swapped so that the opening undoes the closing. "H"
                    ' becomes "D", and any other value becomes "H".
                    xCantAssentDet.AsdDH = CStr(IIf(xDR("AsdDH") = "H", "D", "H"))
                    xCantAssentDet.AsdImport = CDbl(xDR("AsdImport"))
                    xCantAssentDet.AsdIdDivisa = CStr(xDR("AsdIdDivisa"))
                    xCantAssentDet.AsdImportDivisa = CDbl(xDR("AsdImportDivisa"))
                    xCantAssentDet.CrearNouAssentDet()
                Next xDR
                lblBarraProgrés.Visible = False
                xTaulaAsDet = Nothing
                xTaulaAsCap.Dispose()
                xAdaptadorVella.Dispose()
            Else
                Dim xAdaptadorAsCap As OleDbDataAdapter
                Dim xTaulaAsCapNova As DataTable
                Dim xTaulaAsDet As DataTable
                xTaulaAsCapNova = New DataTable
                xComptesAsCap = New DataTable
                ' Update mode: first removes from every opening header the lines whose account
                ' does not start with 6 or 7. Only the balance part of the opening is rebuilt, and
                ' lines on accounts starting with 6 or 7 are kept.
                xSql = "Select * from AssentCap Where UCase(AscTipus & '') = 'O'"
                xAdaptador = New OleDbDataAdapter(xSql, mConnNova)
                xAdaptador.Fill(xTaulaAsCapNova)
                For Each xRowComptesAsCap In xTaulaAsCapNova.Rows
                    xSql = "Delete From AssentDet " & _
                    "Where Left([AsdCompte],1) <> '6' And Left([AsdCompte],1) <> '7' And [AsdIdCap] = ?"
                    xCmd = New OleDbCommand(xSql, mConnNova)
                    xCmd.Parameters.AddWithValue("@AsdIdCap", xRowComptesAsCap("AscIdCap"))
                    xQuants = xCmd.ExecuteNonQuery
                Next xRowComptesAsCap
                xSql = "SELECT AssentDet.*, AssentCap.AscTipus, AssentCap.AscNúmero " & _
                    "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                    "Where AscTipus='T' " & _
                    "Order by AscNúmero, AsdLínia"
                xAdaptadorVella = New OleDbDataAdapter(xSql, mConnVella)
                xAdaptadorVella.Fill(xTaulaAsCap)
                xTaulaAsDet = xTaulaAsCap
                xNumAssentsVellData = 0
                xNumAssentsVellNum = 0
                xAssentCap = New clsGwAssentCap
                With xAssentCap
                    .Buidar()
                    .ClsComptabilitat = LaNova
                    .AscData = LaNova.DataInici
                    .AscTipus = "O"
                    .AscDescripció = Trad(4400.001, "Obertura general")
                End With
                xCantAssentDet = New clsGwAssentDet
                With xCantAssentDet
                    .Buidar()
                    .clsAssentCap = xAssentCap
                    .AsdDescripció = Trad(4400.001, "Obertura general")
                End With
                lblBarraProgrés.Visible = True
                xQuants = 0
                For Each xDR As DataRow In xTaulaAsDet.Rows
                    xQuants += 1
                    xQuantsCadaCop = CLng(Int((25 * xQuants) / xTaulaAsDet.Rows.Count))
                    lblBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(CInt(xQuantsCadaCop), "█") & _
                        StrDup(25, "·"), 25)
                    lblBarraProgrés.Refresh()
                    ' For each closing-entry number, the lines go into an opening header of the
                    ' target that has no lines left, when one exists. Otherwise they go into a new
                    ' header with a fresh number. The table is cleared after each lookup so the
                    ' next search starts empty.
                    If xNumAssentsVellData <> xDR("AscNúmero") Then
                        xNumAssentsVellData = CLng(xDR("AscNúmero"))
                        ' Per si els assentes de balanç es van
                        ' fer abans que els de pèrdues i guanys
                        ' i es va fer servir el mateix número
                        ' d'assentament en els de balanç
                        xSql = "SELECT AssentCap.*, AssentDet.AsdIdDet " & _
                        "FROM AssentCap LEFT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                        "WHERE AscTipus='O' " & _
                        "AND AsdIdDet Is Null"
                        xAdaptadorAsCap = New OleDbDataAdapter(xSql, mConnNova)
                        xAdaptadorAsCap.Fill(xComptesAsCap)
                        If xComptesAsCap.Rows.Count > 0 Then
                            xAssentCap.Carregar(LaNova, CLng(xComptesAsCap.Rows(0)("AscIdCap")), mConnNova)
                        Else
                            xAssentCap.AscIdCap = 0
                            xAssentCap.BuscarNouAscNúmero("", False)
                            xAssentCap.AscData = LaNova.DataInici
                            xAssentCap.CrearNouAssentCap()
                        End If
                        xComptesAsCap.Clear()
                        xAdaptadorAsCap.Dispose()
                    End If
                    lblValorActual.Text = CStr(xNumAssentsVellNum) & "." & xDR("AsdLínia") & _
                    "  -  " & xDR("AsdCompte")
                    lblValorActual.Refresh()
                    xCantAssentDet.AsdIdDet = 0
                    xCantAssentDet.AsdIdCap = xAssentCap.AscIdCap
                    xCantAssentDet.AsdLínia = CDbl(xDR("AsdLínia"))
                    xCantAssentDet.AsdCompte = CStr(xDR("AsdCompte") & "")
                    xCantAssentDet.AsdCentreCost = CStr(xDR("AsdCentreCost") & "")
                    ' Unlike creation mode, the update also carries the predefined-entry
                    ' references and any comment of the closing line.
                    xCantAssentDet.PreId = CStr(xDR("PreId") & "")
                    xCantAssentDet.PrePParId = CStr(xDR("PrePParId") & "")
                    If Not IsDBNull(xDR("AsdComentari")) Then
                        xCantAssentDet.AsdComentari = CStr(xDR("AsdComentari"))
                    End If
                    xCantAssentDet.AsdDH = CStr(IIf(xDR("AsdDH") = "H", "D", "H"))
                    xCantAssentDet.AsdImport = CDbl(xDR("AsdImport"))
                    xCantAssentDet.AsdIdDivisa = CStr(xDR("AsdIdDivisa"))
                    xCantAssentDet.AsdImportDivisa = CDbl(xDR("AsdImportDivisa"))
                    ' In this branch the line is written through the already open connection to
                    ' the target.
                    xCantAssentDet.CrearNouAssentDet(mConnNova)
                Next xDR
                lblBarraProgrés.Visible = False
                xTaulaAsDet = Nothing
                xTaulaAsCapNova.Dispose()
                xAdaptador.Dispose()
            End If
            Me.Cursor = Cursors.Default
            If xNovaEsBuida Then
                ' When the client portfolio is active, it is marked with state "P" in the new
                ' database. The user is told, in Catalan or Spanish according to pbIdiomaActual,
                ' how to move the portfolio later.
                If LaActual.OpcióCarCli = True Then
                    xEtapa = "Cartera Clients"
                    Call EscrDadGen("DadesGenerals", "DadClau", "DadValor", _
                        "DadCarCliSituació", "P", LaNova, False)
                    If pbIdiomaActual = "CA" Then
                        mMissatge = "Atenció!" & fCR(1) & _
                        "Aquesta comptabilitat té activada la gestió de la Cartera de Clients." & fCR(1) & _
                        "Quan volgueu traspassar les dades de la cartera a la nova comptabilitat," & fCR(1) & _
                        "situeu-vos al menú general de la comptabilitat de l'exercici ja tancat i " & fCR(1) & _
                        "obriu el procés: Gestió cartera de clients  /  Traspassar la cartera al nou exercici."
                    Else
                        mMissatge = "Atención!" & fCR(1) & _
                        "Esta contabilidad tiene activada la gestión de la Cartera de Clientes." & fCR(1) & _
                        "Cuando desee traspasar los datos de la cartera a la nueva contabilidad," & fCR(1) & _
                        "situese en el menú general de la contabilidad del ejercicio ya cerrado e" & fCR(1) & _
                        "inicie el proceso: Gestión de cartera de clientes  /  Traspasar la cartera al nuevo ejercicio."
                    End If
                    MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                End If
            End If
            If xNovaEsBuida = True Then
                lblTaula.Text = ""
                lblTaula.Refresh()
                lblValorActual.Text = ""
                ' With cost management on, a newly created database gets its cost-centre opening
                ' through a separate modal form before the final message.
                If LaActual.OpcióCostos = True Then
                    Dim xFrm As New frmFinalExerciciOberturaCentresdeCost
                    xFrm.ShowDialog()
                    xFrm.Close()
                    xFrm.Dispose()
                    Me.Refresh()
                End If
                MsgBox(Trad(4407, "Procés d'Obertura Finalitzat."))
            End If
            If mConnNova.State <> ConnectionState.Closed Then
                mConnNova.Close()
            End If
            ' Only a database created here is compacted, and only when the current database has a
            ' password, which is passed on to the compaction.
            If mActualització = False Then
                If LaActual.PasswordMDB <> "" Then
                    LaNova.Compactar("", LaActual.PasswordMDB)
                End If
            End If
            ' Switches the application to the new accounting. The menu is disabled, LaActual is
            ' reloaded from the new path, and the language, logo, tooltip, year label, recent list
            ' and background colour are refreshed. If loading fails, only an error with the path
            ' is shown and the menu stays disabled.
            LaActual.Buidar()
            Dim xCamí As String = LaNova.Camí
            pbfrmMenúGeneral.zActivarMenú(False)
            If LaActual.Carregar(xCamí, False, True, True) = True Then
                pbIdiomaActual = LaActual.Idioma
                pbfrmMenúGeneral.ToolStripIdioma.Text = LaActual.Idioma
                pbfrmMenúGeneral.zActivarMenú(True)
                pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                Me.Text = CStr(Tag & Space(20) & LaActual.Nom)
                pbfrmlogo.ToolTip1.SetToolTip( _
                    pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                pbfrmlogo.lblExercici.Text = Trad(19, "Exercici") & ": " & CStr(LaActual.AnyInici)
                ' A year not starting in January spans two calendar years. AnyInici Y with
                ' MesInici 7 is shown as "Y - Y+1".
                If LaActual.MesInici <> 1 Then
                    pbfrmlogo.lblExercici.Text &= " - " & CStr(LaActual.AnyInici + 1)
                End If
                If LaActual.OpcióRecents = True Then
                    pbClsRecentsMenú.RecentsAnotarAlPrimer(LaActual.Camí)
                End If
                pbfrmlogo.BackColor = ColorTranslator.FromWin32(LaActual.ColorFons)
                ' Me.Close does not end this method, so the connection check, the message and the
                ' reaccumulation dialog below still run after the form is closed.
                Me.Close()
                If mConnNova.State <> ConnectionState.Closed Then
                    mConnNova.Close()
                End If

                MsgBox(Trad(4408, "Esteu sobre la Comptabilitat: ") & LaActual.Nom)

                Dim xRc As New frmReacumulació
                xRc.ShowDialog()

            Else

                MsgBox(Trad(4420, "No s'ha pogut obrir la nova comptabilitat:") & _
                    vbCrLf & xCamí)

            End If
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & _
                lblTaula.Text & fCR(1) & xEtapa & fCR(1) & ex.Message, _
                MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the open-file dialog at the current database's file and folder, filtered to .mdb.
    ''' Returns the chosen path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Private Function TriaArxiu(Optional ByVal xTitle As String = "")
        Dim xResultat As Object = ""
        With OpenFileDialog1
            .FileName = LaActual.Camí
            .DefaultExt = "mdb"
            .InitialDirectory = LaActual.CarpetaUbicació
            .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
            .FilterIndex = 1
            If xTitle <> "" Then
                .Title = xTitle
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                xResultat = .FileName
            End If
        End With
        Return xResultat
    End Function

    ''' <summary>
    ''' Normalises the typed file name. A name containing a backslash is cleared, and a name not
    ''' ending in .mdb (any case) gets the extension: "Empresa" becomes "Empresa.mdb", while "A.MDB"
    ''' is kept. The full target path is rebuilt on every exit from the box, even when the name was
    ''' cleared.
    ''' </summary>
    Private Sub txtNouFitxer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNouFitxer.LostFocus
        txtNouFitxer.Text = Trim(txtNouFitxer.Text)
        Dim xPos As Integer = InStr(txtNouFitxer.Text, "\")
        If xPos > 0 Then
            MsgBox(Trad(4411, "No es pot fer servir el caràcter '\' dins el nom de fitxer."))
            txtNouFitxer.Text = ""
            txtNouFitxer.Focus()
        End If
        If Len(txtNouFitxer.Text) > 0 Then
            If UCase(Microsoft.VisualBasic.Right(txtNouFitxer.Text, 4)) <> ".MDB" Then
                txtNouFitxer.Text &= ".mdb"
                txtNouFitxer.Focus()
            End If
        End If
        lblNouCamí.Text = Path.Combine(Trim(txtNovaCarpeta.Text), Trim(txtNouFitxer.Text))
    End Sub

    ''' <summary>
    ''' Copies one table whole from the current database file, opened with its password, into the
    ''' new database through mConnNova, showing the table name while it runs. Errors are shown and
    ''' then swallowed, so the calling sequence always continues.
    ''' </summary>
    Private Sub TraspassarTaulaSimple(ByVal xTaula As String, ByVal xProcésEnCurs As String)
        Try
            lblTaula.Text = xTaula
            lblTaula.Refresh()
            LaNova.CopiarTaula(xTaula, LaActual.Camí, LaActual.PasswordMDB, mConnNova)
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & _
                xTaula & fCR(1) & xProcésEnCurs & fCR(1) & ex.Message, _
                MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
