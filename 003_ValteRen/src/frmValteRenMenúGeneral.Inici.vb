' Runs the main menu form's one-time startup work and its close confirmation. On the first Shown
' event it rebuilds the recent-companies menu and shows the logo. It then opens a company
' database, taken from the command-line path or from the first recent entry. Next it checks
' component registration and the licence, which can query and update a MySQL server and can end
' the application. Finally it checks available versions and runs any command-line process. Startup
' paths that abort set pbTancarSenseCondicions before closing, so FormClosing skips every prompt
' and settings save; otherwise closing can be cancelled, deletes the temporary database and stores
' window and recent settings.
Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in FormClosing. When True, the exit question becomes the update question, and a No
    ''' answer resets it to False while cancelling the close. It starts False and is never set True
    ''' within this class.
    ''' </summary>
    Private mCercarActualitzacions As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Guarded by mPrimeraActivació so the startup sequence runs only on the first Shown event. Any
    ''' exception that reaches the outer Catch shows the method name and message, then closes the
    ''' form unconditionally.
    ''' </summary>
    Private Sub frmValteRenMenúGeneral_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If mPrimeraActivació Then
            Try
                ' Cleared before any other work, so a later Shown event cannot repeat startup even
                ' if this pass throws part way through.
                mPrimeraActivació = False

                'buidar el menú de les empreses recents
                Call zActivarMenú(False)


                'consturir el menú de les empreses recents utilitzades
                pbClsRecentsMenú.Carregar()
                ' Carregar fills the recent list and Mostrar builds the menu from it. This must
                ' happen before the recent list is read further down, by RecentObrir, Recents(0)
                ' or RecentsAnotarAlPrimer.
                pbClsRecentsMenú.Mostrar()


                'mostrar el logo
                pbfrmlogo.Show()
                Call zCentrarLogo()

                'RECUPERAR DADES PER LÍNIA DE COMANDAMENT

                'ha vingut de GemWin i ha passat la base de dades d'empresa
                If pbComLinArgCamí <> "" Then
                    'obrir la base de dades d'empresa
                    If LaActual.Carregar(pbComLinArgCamí, False, False, True, "") Then
                        ' Everything below runs only when Carregar returns True. On False the menu
                        ' stays disabled, and the logo keeps no company name, year or colour.
                        pbIdiomaActual = LaActual.Idioma
                        Me.ToolStripIdioma.Text = LaActual.Idioma

                        'activar el menú
                        Call zActivarMenú(True)

                        'visualitzar les dades de l'empresa i l'exercici a la pantalla del logo
                        pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                        ' The title is the form's Tag, then twenty spaces, then the company name.
                        ' The logo tooltip on the name label shows the database path.
                        Me.Text = Me.Tag & Space(20) & LaActual.Nom
                        pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                        ' The year label shows the start year. When the fiscal year does not start
                        ' in month 1 it spans two years: MesInici 7 gives "AnyInici - AnyInici+1".
                        ' Because + binds tighter than &, the 1 is added numerically before
                        ' concatenation.
                        pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
                        If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text &= " - " & LaActual.AnyInici + 1
                        ' The opened path moves to the top of the recent list only when the
                        ' company's own recent option is on.
                        If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(pbComLinArgCamí)
                        ' ColorFons holds a Win32 colour value, so it is converted with
                        ' ColorTranslator.FromWin32 before being used as the logo background.
                        pbfrmlogo.BackColor = ColorTranslator.FromWin32(LaActual.ColorFons)

                    End If

                Else
                    'obrir el primer recent si n'hi ha
                    If pbClsRecentsMenú.RecentObrir Then
                        ' With no command-line path, the first recent entry is opened only when
                        ' RecentObrir is set and that file still exists. A missing file is skipped
                        ' without a message.
                        If IO.File.Exists(pbClsRecentsMenú.Recents(0)) Then zObrirRecent(0)
                    End If
                End If

                ' Any value other than exactly "SI" makes RegistreComponents run. If registration
                ' fails, the unconditional-close flag is set and Application.Exit is called.
                ' pbCrystalInstalat is True after this registration step and False when the
                ' setting says the component was installed manually.
                Dim lCrystalSettings As String = GetSetting(Application.ProductName, "Settings", "CrystalReportsInstalatManual", "")
                If lCrystalSettings <> "SI" Then
                    'Crystal Reports encara no ha estat registrat
                    If Not RegistreComponents("Crystal") Then
                        pbTancarSenseCondicions = True
                        Application.Exit()
                    End If
                    pbCrystalInstalat = True
                Else
                    'o l'hem instal.lat manualment o és el 15 d'ABRIL
                    pbCrystalInstalat = False
                End If


                ' A result of 0 means no licence is present. The program keeps running only if the
                ' registration dialog sets mNoTancarValteRen.
                Dim lResultat As Integer = LlegirLlicencia()
                If lResultat = 0 Then
                    MsgBox(Trad("S'ha de registrar el producte{ES}Se tiene que registrar el producto", "", False))
                    ' The registration dialog is modal, so its mNoTancarValteRen field is read
                    ' only after the user closes it.
                    Dim frm As New frmValteRenRegistre
                    frm.ShowDialog()
                    If frm.mNoTancarValteRen = False Then
                        pbTancarSenseCondicions = True
                        Me.Close()
                        Exit Sub
                    End If
                    frm.Dispose()
                Else


                    ' With a licence present, the stored product key must match a second key. That
                    ' second key is LlegirClauRegistre("PrintGW", "Key") plus 69. If reading it
                    ' throws, the second key becomes an empty string, which the blank check below
                    ' rejects.
                    Dim lClauReg As Object = GetSetting(Application.ProductName, "Settings", "ClauProducte", "0")

                    'RECUPERAR SEGONA CLAU
                    Dim lResul2 As Object

                    Try
                        lResul2 = LlegirClauRegistre("PrintGW", "Key") + 69
                    Catch ex As Exception
                        lResul2 = ""
                    End Try

                    'comparar claus
                    If Trim(lClauReg) = "" Or Trim(lResul2) = "" Then
                        ' A blank key on either side and a mismatch are handled alike: a message,
                        ' then an unconditional close that skips the FormClosing prompts.
                        MsgBox(Trad("Validació de la clau de producte incorrecte{ES}Validacin de la clave de producto incorrecta", "", False))
                        pbTancarSenseCondicions = True
                        Me.Close()
                        Exit Sub
                    ElseIf lClauReg <> lResul2 Then
                        MsgBox(Trad("Validació de la clau de producte incorrecte{ES}Validacin de la clave de producto incorrecta", "", False))
                        pbTancarSenseCondicions = True
                        Me.Close()
                        Exit Sub
                    ElseIf lClauReg = "99999999999" Then

                        ' When both keys match and equal 99999999999, the licence state comes from
                        ' the MySQL server. The outer Catch deletes the local licence file before
                        ' reporting any error the inner handler lets through.
                        Try

                            Dim lRecuperarClauBBDD As Boolean = False
                            Dim llasd As Integer = 0
                            ' The machine name, Windows user and stored company code together
                            ' identify this installation's row in the peticions and llicencies
                            ' tables. The version and initial language are used only when
                            ' inserting a new request.
                            Dim lNomPc As String = Environment.MachineName
                            Dim lNomUsuariWindows As String = Environment.UserName
                            Dim lCodiEmpresa As String = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
                            Dim lVersio As String = GetSetting("ValteRen", "Settings", "ExeVersió", "")
                            Dim lIdiomaInicial As String = GetSetting(Application.ProductName, "Settings", "IdiomaInicial", "")

                            'connectar a MySql
                            Dim lMySqlConnection = New MySql.Data.MySqlClient.MySqlConnection
                            Try
                                lMySqlConnection.ConnectionString = pbMySqlConnectionString
                                lMySqlConnection.Open()

                                Dim sSQL As String
                                ' The program name is embedded through aSqlString, while the three
                                ' identifying values are bound as parameters. ExecuteScalar
                                ' returns Nothing when no row matches, which decides between
                                ' creating a request and reading an existing one.
                                sSQL = "SELECT CodiEmpresa FROM peticions WHERE CodiEmpresa= @CodiEmpresa and UsuariWindows= @UsuariWindows And NomPC= @NomPC and Programa= " & aSqlString("VALTEREN", False)
                                Dim comm As New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                comm.Connection = lMySqlConnection
                                comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                Dim lResultat1 As Object = New Object
                                lResultat1 = comm.ExecuteScalar()

                                ' With no request yet, the company code must exist in empreses. A
                                ' new request is inserted only when llicencies also has no row for
                                ' this company, user and PC. An unknown company or an existing
                                ' licence row leaves the server unchanged.
                                If IsNothing(lResultat1) Then
                                    'no existeix
                                    sSQL = "SELECT EmpCodi FROM empreses WHERE EmpCodi= @CodiEmpresa"
                                    comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                    comm.Connection = lMySqlConnection
                                    comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                    lResultat1 = New Object
                                    lResultat1 = comm.ExecuteScalar()
                                    If IsNothing(lResultat1) Then
                                        'No existeix l'empresa
                                    Else
                                        sSQL = "SELECT LlicUsuari FROM llicencies WHERE LlicEmpCodi= @CodiEmpresa and LlicUsuariWindows= @UsuariWindows and LlicNomPC= @NomPC and LlicPrograma= " & aSqlString("VALTEREN", False)
                                        comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                        comm.Connection = lMySqlConnection
                                        comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                        comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                        comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                        lResultat1 = New Object
                                        lResultat1 = comm.ExecuteScalar()
                                        If IsNothing(lResultat1) Then
                                            'no ha enviat petició ni registre
                                            sSQL = "INSERT INTO peticions (CodiEmpresa, Usuari, UsuariWindows, NomPc, Programa, DataPeticio, VersioPrograma, Observacions, IdiomaInicial) VALUES (@CodiEmpresa, @UsuariWindows, @UsuariWindows, @NomPC, " & aSqlString("VALTEREN", False) & ", " & aSqlString(Format(Now(), "yyyy-MM-dd HH:mm:ss"), False) & ", @Versio, " & aSqlString("Migració de llicència 99999999999", False) & ", @IdiomaInicial)"
                                            ' @UsuariWindows fills both the Usuari and
                                            ' UsuariWindows columns, and the version is cut to its
                                            ' first 8 characters. The request date is local time
                                            ' as yyyy-MM-dd HH:mm:ss, and the observations field
                                            ' records the migration text.
                                            comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                            comm.Connection = lMySqlConnection
                                            comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                            comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                            comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                            comm.Parameters.AddWithValue("@Versio", Strings.Left(lVersio, 8))
                                            comm.Parameters.AddWithValue("@IdiomaInicial", lIdiomaInicial)
                                            llasd = comm.ExecuteNonQuery
                                        Else
                                            'ha enviat petició i registre
                                        End If

                                    End If

                                Else


                                    ' A request row exists, so its Estat value, compared as a
                                    ' string, selects the action below. A missing value leaves
                                    ' startup unchanged.
                                    sSQL = "SELECT Estat FROM peticions WHERE CodiEmpresa= @CodiEmpresa and UsuariWindows= @UsuariWindows And NomPC= @NomPC and Programa=" & ("'VALTEREN' ")
                                    comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                    comm.Connection = lMySqlConnection
                                    comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                    comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                    comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                    lResultat1 = New Object
                                    lResultat1 = comm.ExecuteScalar()
                                    'Verificar si la petición y registro fueron enviado para empezar a comprobar si fue procesada
                                    If IsNothing(lResultat1) Then
                                        'no hi és
                                        'Nunca puede entrar a este proceso porque ya se movió el 99999999999
                                    Else
                                        ' "0" leaves startup going. "1" runs activation. "2"
                                        ' deletes the licence file and exits without a message.
                                        ' "3" and any other text, including an empty value, show a
                                        ' message and exit.
                                        Select Case lResultat1.ToString
                                            Case "0"
                                                'pendent ens posem en contacte

                                            Case "1"
                                                '>LlNum. Recuperar el número de petición, la consulta el busca en la tabla peticiones
                                                '>iResp. Recuperar que devolvió la tabla peticiones en el campo result
                                                Dim llicenciaNum As Object

                                                '2. LlNum. Recuperar el número de petición, la consulta el busca en la tabla peticiones
                                                sSQL = "SELECT Numllicencia FROM peticions WHERE CodiEmpresa= @CodiEmpresa and UsuariWindows= @UsuariWindows And NomPC= @NomPC and Programa=" & ("'VALTEREN' ")
                                                ' Reads Numllicencia first, then marks the request
                                                ' activated. The licence is generated from that
                                                ' number only if the UPDATE reports exactly one
                                                ' affected row. The activation is recorded only if
                                                ' GenerarLlicenciaValteRen returns 1.
                                                comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                                comm.Connection = lMySqlConnection
                                                comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                                comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                                comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                                llicenciaNum = New Object
                                                llicenciaNum = comm.ExecuteScalar()

                                                'update petición
                                                llasd = 0
                                                ' This UPDATE qualifies the table with a schema
                                                ' name, while the other statements use the
                                                ' connection's default database. Zero or several
                                                ' matching rows leave llasd different from 1, so no
                                                ' licence is generated.
                                                sSQL = "update gemwin_gemwin.peticions set LlicenciaActivada=1 where CodiEmpresa= @CodiEmpresa And UsuariWindows= @UsuariWindows And NomPC= @NomPC And Programa= " & aSqlString("VALTEREN", False)
                                                comm = New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                                comm.Connection = lMySqlConnection
                                                comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                                comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                                comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                                llasd = comm.ExecuteNonQuery
                                                If llasd = 1 Then
                                                    If GenerarLlicenciaValteRen(llicenciaNum) = 1 Then
                                                        'Registre Procesat correctament (PeticioLlicencia)
                                                        GuardarRegistreActivacio(lCodiEmpresa, lNomUsuariWindows)
                                                    Else
                                                        'No se pudo procesar correctamente la petición y registro
                                                    End If
                                                Else
                                                    'No se pudo procesar correctamente la petición y registro 
                                                End If


                                            Case "2"
                                                'donar de baixa
                                                'eliminar el fitxer de llicències
                                                EliminarLlicenciaValteRen()
                                                pbTancarSenseCondicions = True
                                                Application.Exit()

                                            Case "3"
                                                'eliminada, s'ha de repetir la petició contactant amb telrito
                                                MsgBox(Trad("La llicència ha estat eliminada des de ValteRen, per tornar-la a activar cal posar-se en contacte amb TelriTo{ES}La licencia se ha eliminado manualmente des de ValteRen, para activar-la de nuevo ponerse en contacto con TelriTo", "", False), MsgBoxStyle.Exclamation)
                                                pbTancarSenseCondicions = True
                                                Application.Exit()

                                            Case Else
                                                'petició incorrecte, es demana que es posin en contacte amb TelriTo
                                                MsgBox(Trad("Registre incorrecte, posar-se en contacte amb TelriTo{ES}Registro incorrecto, ponerse en contacto con TelriTo", "", False), MsgBoxStyle.Exclamation)
                                                pbTancarSenseCondicions = True
                                                Application.Exit()

                                        End Select

                                    End If

                                End If

                                ' The connection is closed and disposed here on the normal path,
                                ' and again in the Catch. Each time this happens only if it is
                                ' still open.
                                If lMySqlConnection.State = ConnectionState.Open Then
                                    lMySqlConnection.Close()
                                    lMySqlConnection.Dispose()
                                End If
                            Catch ex As Exception
                                ' Database errors in this branch are shown and absorbed, so
                                ' startup continues past the licence check with the stored key
                                ' unchanged.
                                MsgBox("frmmENÚgENERAL.CrearNouRegistre 99999999999 " & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
                                If lMySqlConnection.State = ConnectionState.Open Then
                                    lMySqlConnection.Close()
                                    lMySqlConnection.Dispose()
                                End If
                            End Try
                        Catch ex As Exception
                            EliminarLlicenciaValteRen()
                            MsgBox(Me.Name & " Gen. Llic. 99999999999 " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
                        End Try

                    Else

                        ' For any other valid key, the ConsLic registry counter counts startups
                        ' and the server is queried only once it reaches 3. Stored 0 becomes 1,
                        ' then 2, then 3, which triggers the check. A stored value that is not a
                        ' number, or is outside Int16 range, throws into the outer handler, which
                        ' closes the form.
                        Dim iContadorCadaXicsXDemanarClau As Integer = Convert.ToInt16(GetSetting(Application.ProductName, "Settings", "ConsLic", 0))
                        iContadorCadaXicsXDemanarClau += 1
                        SaveSetting(Application.ProductName, "Settings", "ConsLic", iContadorCadaXicsXDemanarClau)

                        Dim lRecuperarClauBBDD As Boolean = False
                        Dim llasd As Integer = 0
                        Dim lNomPc As String = Environment.MachineName
                        Dim lNomUsuariWindows As String = Environment.UserName
                        Dim lCodiEmpresa As String = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
                        Dim lVersio As String = GetSetting("ValteRen", "Settings", "ExeVersió", "")

                        'connectar a MySql
                        Dim lMySqlConnection = New MySql.Data.MySqlClient.MySqlConnection
                        Try

                            If iContadorCadaXicsXDemanarClau >= 3 Then
                                lMySqlConnection.ConnectionString = pbMySqlConnectionString
                                lMySqlConnection.Open()

                                Dim sSQL As String
                                ' The same Estat lookup as the special-key branch, run against the
                                ' same identifying parameters.
                                sSQL = "SELECT Estat FROM peticions WHERE CodiEmpresa= @CodiEmpresa and UsuariWindows= @UsuariWindows And NomPC= @NomPC and Programa=" & ("'VALTEREN' ")
                                Dim comm As New MySql.Data.MySqlClient.MySqlCommand(sSQL)
                                comm.Connection = lMySqlConnection
                                comm.Parameters.AddWithValue("@CodiEmpresa", lCodiEmpresa)
                                comm.Parameters.AddWithValue("@UsuariWindows", lNomUsuariWindows)
                                comm.Parameters.AddWithValue("@NomPC", lNomPc)
                                Dim lResultat1 As Object = New Object
                                lResultat1 = comm.ExecuteScalar()
                                'Verificar si la petición y registro fueron enviado para empezar a comprobar si fue procesada
                                If IsNothing(lResultat1) Then
                                    'no hi és
                                    'Nunca puede entrar a este proceso porque ya se movió el 99999999999
                                Else


                                    ' Only "2" acts here: the licence file is deleted, a
                                    ' deactivation message is shown and the application exits.
                                    ' "0", "1", "3", other values and a missing row all let
                                    ' startup continue.
                                    Select Case lResultat1.ToString
                                        Case "0"
                                            'pendent ens posem en contacte

                                        Case "1"

                                        Case "2"
                                            'donar de baixa
                                            'eliminar el fitxer de llicències
                                            EliminarLlicenciaValteRen()
                                            MsgBox(Trad("Llicència desactivada{ES}Licencia desactivada", "", False), MsgBoxStyle.Exclamation)
                                            pbTancarSenseCondicions = True
                                            Application.Exit()

                                        Case "3"
                                            'eliminada, s'ha de repetir la petició contactant amb telrito

                                    End Select
                                    'tancar la conexió MySql a ValteRen
                                End If

                                If lMySqlConnection.State = ConnectionState.Open Then
                                    lMySqlConnection.Close()
                                    lMySqlConnection.Dispose()
                                End If
                                ' Reset only after a check that completed without error. When the
                                ' connection or query throws, the Catch skips this line, so the
                                ' counter stays at 3 or more and the next start checks again.
                                SaveSetting(Application.ProductName, "Settings", "ConsLic", 0)

                            End If


                        Catch ex As Exception
                            ' Errors in the periodic check are silent: the connection is closed if
                            ' open and startup continues normally.
                            If lMySqlConnection.State = ConnectionState.Open Then
                                lMySqlConnection.Close()
                                lMySqlConnection.Dispose()
                            End If
                        End Try
                    End If
                End If

                ' Reached by every startup that passes the licence checks without closing, and
                ' always before any command-line process runs.
                Call zConsultarVersionsDisponibles()

                ' The process name from the command line is matched case-insensitively. An empty
                ' name, ImportarTxt and Reacumular do nothing here. An unrecognised name shows the
                ' path, process and three option arguments.
                Select Case UCase(pbComLinArgProcés)
                    Case ""

                    Case UCase("ExeBalEstru")
                        ' Menu handlers are called directly with Nothing for both sender and event
                        ' arguments, so they must not rely on either.
                        Call mnuLlistatsBalançosEstructurats_Click(Nothing, Nothing)

                    Case UCase("ExeBalEstruCost")
                        Call mnuLlistatsBalançosEstructuratsCost_Click(Nothing, Nothing)

                    Case UCase("ImportarTxt"), UCase("Reacumular")

                    Case UCase("Reconsolidar")
                        Call mnuUtilsActualActualitzarConsolidacio_Click(Nothing, Nothing)

                    Case UCase("XlsSiiRep")
                        ' Each SII Excel dialog is shown modally and disposed as soon as it
                        ' closes.
                        Dim lFrm As New frmIvaRepSiiExcel
                        lFrm.ShowDialog()
                        lFrm.Dispose()

                    Case UCase("XlsSiiSup")
                        Dim lFrm As New frmIvaSupSiiExcel
                        lFrm.ShowDialog()
                        lFrm.Dispose()


                    Case Else
                        MsgBox("Camí: " & pbComLinArgCamí & fCR(1) & _
                        "Procés: " & pbComLinArgProcés & fCR(1) & _
                        "Opc.1 : " & pbComLinArgOpció1 & fCR(1) & _
                        "Opc.2 : " & pbComLinArgOpció2 & fCR(1) & _
                        "Opc.3 : " & pbComLinArgOpció3 & fCR(1))
                End Select

            Catch ex As Exception
                ' Any unhandled startup error sets the unconditional-close flag before Me.Close,
                ' so FormClosing skips its confirmation and settings saves.
                MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
                pbTancarSenseCondicions = True
                Me.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' When pbTancarSenseCondicions is set, the whole body is skipped and the form closes with no
    ''' prompts, no temporary-file cleanup and no saved settings.
    ''' </summary>
    Private Sub frmValteRenMenúGeneral_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            If Not pbTancarSenseCondicions Then

                'si hi ha formularis de consulta oberts
                If zAvísFormularisOberts(True, "") Then
                    ' Open query forms cancel the close before anything is torn down, so the
                    ' temporary database and settings stay untouched.
                    e.Cancel = True
                    Exit Sub
                End If

                'tancar la base de dades temporal i esborrar-la
                Try
                    ' An empty Camí means there is no temporary database. Otherwise any open
                    ' connection is closed before File.Delete, and Camí and the status text are
                    ' cleared so a later close attempt skips this block.
                    If LaTemporal.Camí <> "" Then
                        If Not IsNothing(LaTemporal.Connexió) Then LaTemporal.TancarConnexió()
                        IO.File.Delete(LaTemporal.Camí)
                        LaTemporal.Camí = ""
                        Me.ToolStripTmpFile.Text = ""
                    End If
                Catch ex As Exception
                    ' A failure here leaves e.Cancel False, so the form still closes. The
                    ' confirmation, window position and recent setting below are then skipped.
                    MsgBox(Trad("ERROR tancant les bases de dades{ES}Error cerrando las bases de datos", "", False) & fCR(2) & ex.Message, vbExclamation)
                    Exit Sub
                End Try

                ' When mCercarActualitzacions is True, the update question replaces the exit
                ' question. Yes lets the form close, while No clears the flag and cancels, so the
                ' next close asks the plain exit question.
                If mCercarActualitzacions Then
                    If MsgBox(Trad(1085.001, "Voleu cercar les actualitzacions del programa disponibles ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        e.Cancel = False

                    Else
                        mCercarActualitzacions = False
                        e.Cancel = True
                    End If
                Else
                    ' e.Cancel becomes True for any answer except Yes.
                    e.Cancel = Not (MsgBox(Trad(1203, "Voleu SORTIR del programa ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                End If

                If e.Cancel Then Exit Sub

                ' Position and size are saved only after the close is confirmed. A cancelled close
                ' keeps the previously saved values.
                Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

                ' The messages connection is closed only when its connection string is non-empty.
                If GwMissatges.CadenaConnexió <> "" Then

                    GwMissatges.Conexió.Close()

                End If

                ' ObrirRecent is saved as "Sí" only when a company is open and its recent option
                ' is on, and as "No" otherwise. With an empty Camí, the nested single-line If
                ' never tests OpcióRecents.
                Dim lRecentTancar As String = "No"
                If LaActual.Camí <> "" Then If LaActual.OpcióRecents Then lRecentTancar = "Sí"
                Call SaveSetting(Application.ProductName, "Databases", "ObrirRecent", lRecentTancar)

            End If

        Catch ex As Exception
            ' Errors while closing are only shown. e.Cancel keeps whatever value it had when the
            ' failure happened, which decides whether the form still closes.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub


End Class
