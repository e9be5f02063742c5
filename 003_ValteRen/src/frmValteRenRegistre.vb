Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient

''' <summary>
''' Keeps a license request for this machine as a row in the MySQL table peticions, matched
''' everywhere by company code, Windows user, machine name and program 'VALTEREN'. Load opens the
''' single connection held in mMySqlConn and fills the machine and user labels. When a local
''' activation record exists, Load reads the row's Estat to decide what to show; for an accepted
''' request not yet activated, it flags the row as activated and generates the local license. The
''' send button calls CrearNouRegistre, which inserts a request or, after confirmation, resets an
''' existing one to pending, while the delete button sets Estat=3 and records the unregistered state
''' locally. mVenimMenuUtilitats is read in Load, so it must be set before the form is shown: true
''' keeps the form open with buttons disabled, false lets outcomes close the form or the whole
''' application.
''' </summary>
Public Class frmValteRenRegistre

    ''' <summary>
    ''' The one connection every query in the form uses; it is opened in Load, handed to
    ''' CrearNouRegistre by the send button, and closed by TancarMySQL on FormClosing.
    ''' </summary>
    Private mMySqlConn As MySqlConnection
    Private mMySqlEmpAdapt As MySqlDataAdapter
    Private mMySqlEmpTable As DataTable
    Private mMySqlEmpRow As DataRow

    Private mMySqlLlicAdapt As MySqlDataAdapter
    Private mMySqlLlicTable As DataTable
    Private mMySqlLlicRow As DataRow

    Private mMySqlActuAdapt As MySqlDataAdapter
    Private mMySqlActuTable As DataTable
    Private mMySqlActuRow As DataRow
    Private mMySqlActuCommandBuilder As MySqlCommandBuilder
    Private mMySqlActuPrimaryKeys(0) As DataColumn
    Private mSelect As String
    Private mMySqOberta As Boolean

    Public pbMySqlServer As String = "db.example" 'Servidor MySQL
    Public pbMySqlDatabase As String = "gemwin_gemwin" 'Base MySql on hi ha les taules
    Public pbMySqlUsuari As String = "YOUR_DB_USER" 'Usuari que farà les connexions
    Public pbMySqlParaulaDePas As String = "YOUR_DB_PASSWORD" 'Password de l'usuari
    ''' <summary>
    ''' Built once by the field initializer from the four values above, so assigning pbMySqlServer
    ''' or the other three after construction does not change the string Load uses; Convert Zero
    ''' Datetime=True makes MySQL zero dates come back as DateTime.MinValue instead of failing the
    ''' read.
    ''' </summary>
    Public pbMySqlConnectionString As String = "server=" & pbMySqlServer & ";database=" & pbMySqlDatabase & ";user id=" & pbMySqlUsuari & ";password=" & pbMySqlParaulaDePas & ";Convert Zero Datetime=True"
    ''' <summary>
    ''' Set to True on FormClosing when opened from the utilities menu, and after a license is
    ''' generated successfully; nothing in this form reads it back.
    ''' </summary>
    Public mNoTancarValteRen As Boolean = False
    ''' <summary>
    ''' Read only inside Load and FormClosing, so a value assigned after the form has loaded affects
    ''' closing but not the load-time branch.
    ''' </summary>
    Public mVenimMenuUtilitats As Boolean = False

    ''' <summary>
    ''' Runs only after a Yes to a prompt whose default is No. The local steps (registry flag,
    ''' EliminarLlicenciaValteRen) happen before the MySQL update, so if the update throws, the
    ''' local state is already unregistered and only the error message is shown.
    ''' </summary>
    Private Sub btnEliminarRegistre_Click(sender As Object, e As EventArgs) Handles btnEliminarRegistre.Click
        Try
            If MsgBox(Trad("Segur que vols eliminar el registre del ValteRen en aquest equip?{ES}Seguro que quieres eliminar el registro del ValteRen en este equipo?", "", False), MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                Dim lMySqlCmd As MySqlCommand
                Dim lOk As Boolean = False
                Dim lSQL As String
                Dim lResultado As Integer = 0

                ' Disabled before any work so a second click cannot start the sequence again; no
                ' path here turns it back on, even when a later step throws.
                btnEliminarRegistre.Enabled = False

                'La versió del programa
                Dim lExeVersio As String = GetSetting("ValteRen", "Settings", "ExeVersió", "")

                'Desem al PC l'estat desactivat
                CrearClauRegistre("PrintGW", "GWUnregistered", "1")

                'actualitzo l'arxiu extern de llicència amb UNREGISTERED = 1
                EliminarLlicenciaValteRen()

                'en mysql actualitzo l'estat de la petició a 3 = eliminat
                lSQL = "update gemwin_gemwin.peticions" &
                        " set Estat=3, DataPeticio=@DataPeticio, DataAcceptacio=NULL, VersioPrograma=@VersioPrograma" &
                        " where CodiEmpresa=@CodiEmpresa" &
                        " And UsuariWindows=@UsuariWindows" &
                        " And NomPC=@NomPC" &
                        " And Programa='VALTEREN'"

                ' The row is matched with the company code from the text box and the user and
                ' machine from the labels filled in Load, so these controls must still hold those
                ' values; DataAcceptacio is set to NULL and DataPeticio is refreshed to now.
                lMySqlCmd = New MySqlCommand(lSQL)
                lMySqlCmd.Connection = mMySqlConn
                ' The timestamp is passed as text in MySQL's DATETIME layout rather than as a
                ' DateTime parameter.
                lMySqlCmd.Parameters.AddWithValue("@DataPeticio", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                lMySqlCmd.Parameters.AddWithValue("@VersioPrograma", Strings.Left(lExeVersio, 8))
                lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                lResultado = lMySqlCmd.ExecuteNonQuery()

                MsgBox(Trad("Petició registrada correctament{ES}Petición registrada correctamente", "", False))

                'no volem preguntes pq pugui verificar amb "no" i no tanqui
                pbTancarSenseCondicions = True
                ' Application.Exit raises FormClosing on this form, so the connection is still
                ' closed through TancarMySQL.
                Application.Exit()

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only closes the form; geometry saving and connection cleanup happen in FormClosing.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the window geometry, then sets either the global pbTancarSenseCondicions (startup
    ''' flow) or mNoTancarValteRen (menu flow), and finally closes the connection.
    ''' </summary>
    Private Sub frmValteRenRegistre_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mVenimMenuUtilitats = False Then
                pbTancarSenseCondicions = True
            Else
                mNoTancarValteRen = True
            End If

            ' Safe to reach even when Open failed in Load, because mMySqlConn is created before
            ' Open and TancarMySQL acts only on an open connection.
            TancarMySQL()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The first Try opens the database and fills the identity labels. The second translates the
    ''' captions and then takes one of two flows chosen by mVenimMenuUtilitats.
    ''' </summary>
    Private Sub frmValteRenRegistre_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim pOK As Boolean = True
        ' Position comes from saved settings, passing three quarters of the screen extent as the
        ' last argument, e.g. pbYmax 1080 gives 810.
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

        'Connexio MySQL
        Try
            mMySqOberta = True

            mMySqlConn = New MySqlConnection

            mMySqlConn.ConnectionString = pbMySqlConnectionString

            ' Throws if the server cannot be reached; the catch below reports it and exits the
            ' application.
            mMySqlConn.Open()

            lblNomPC.Text = System.Environment.MachineName
            lblUsuariWindows.Text = System.Environment.UserName
            ' Falls back to "0" when no product key has been saved.
            lblClauProducte.Text = GetSetting(Application.ProductName, "Settings", "ClauProducte", "0")

        Catch ex As Exception
            MsgBox("frmValteRenRegistre_Load" & fCR(1) & ex.Message & fCR(1) & Trad("Verifica la connexió a internet{ES}Verifica la conexión a internet", "", False), MsgBoxStyle.Exclamation)
            ' Application.Exit does not stop this method, so the second Try still runs afterwards;
            ' pOK keeps the startup flow from querying the closed connection, and the menu flow
            ' makes no database calls.
            pOK = False

            'no volem preguntes pq pugui verificar amb "no" i no tanqui
            pbTancarSenseCondicions = True
            Application.Exit()

        End Try

        Try

            'Traduir
            If mVenimMenuUtilitats = True Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                ' ctl is late-bound, so tag, text, name and Controls resolve at run time. Only
                ' controls with a non-empty Tag get new text. Children are visited one level down,
                ' and only under controls whose name begins with "groupbox" in any case, e.g.
                ' "GroupBox1"; children of a panel named "pnlDades" keep their text.
                For Each ctl In Me.Controls
                    If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    Select Case LCase(Strings.Left(ctl.name, 8))
                        Case "groupbox"
                            For Each ctl2 In ctl.Controls
                                If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                            Next
                    End Select
                Next

                'Miram si la llicència existeix
                If LlegirLlicencia() = 0 Then
                    ' A zero from LlegirLlicencia hides the delete button; any other value
                    ' disables sending instead, so exactly one of the two actions stays available.
                    btnEliminarRegistre.Visible = False
                Else
                    btnEnviar.Enabled = False
                End If

                ' A non-empty result means a request was already sent from here, so the company
                ' code is taken from the saved setting and both inputs are locked.
                If LlegirRegistreActivacio() <> "" Then
                    txtEmpresa.Text = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
                    txtEmpresa.Enabled = False
                    txtObservacions.Enabled = False
                End If
            Else
                If pbIdiomaInicial <> "CA" Then
                    If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                    For Each ctl In Me.Controls
                        If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                        Select Case LCase(Strings.Left(ctl.name, 8))
                            Case "groupbox"
                                For Each ctl2 In ctl.Controls
                                    If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                                Next
                        End Select
                    Next
                End If

                ' Skipped when the connection failed to open, which otherwise would make every
                ' query below throw.
                If pOK = True Then
                    If LlegirRegistreActivacio() <> "" Then
                        txtEmpresa.Text = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
                        txtEmpresa.Enabled = False
                        txtObservacions.Enabled = False

                        Dim lMySqlCmd As MySqlCommand
                        Dim lDato As Object
                        Dim lSQL As String
                        ' ExecuteScalar returns the first column of the first matching row, or
                        ' Nothing when no row matches; a NULL Estat arrives as DBNull, whose
                        ' ToString is "", and so falls to Case Else.
                        lSQL = "SELECT Estat FROM peticions WHERE CodiEmpresa=@CodiEmpresa and UsuariWindows=@UsuariWindows And NomPC=@NomPC and Programa='VALTEREN' "
                        lMySqlCmd = New MySqlCommand(lSQL)
                        lMySqlCmd.Connection = mMySqlConn
                        lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                        lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                        lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                        lDato = New Object
                        lDato = lMySqlCmd.ExecuteScalar

                        If Not IsNothing(lDato) Then
                            Select Case lDato.ToString
                                ' Pending request: shows the stored observations and blocks a
                                ' second submission.
                                Case "0"
                                    MsgBox(Trad("Llicència pendent de processar{ES}Licencia pendiente de procesar", "", False), MsgBoxStyle.Information)

                                    lSQL = "SELECT Observacions FROM peticions WHERE CodiEmpresa=@CodiEmpresa and UsuariWindows=@UsuariWindows And NomPC=@NomPC and Programa='VALTEREN' "
                                    lMySqlCmd = New MySqlCommand(lSQL)
                                    lMySqlCmd.Connection = mMySqlConn
                                    lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                                    lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                                    lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                                    lDato = New Object
                                    lDato = lMySqlCmd.ExecuteScalar
                                    txtObservacions.Text = lDato

                                    btnEnviar.Enabled = False

                                ' Accepted request: LlicenciaActivada tells whether this machine
                                ' already generated the license, so activation happens only once.
                                Case "1" 'Activades
                                    lSQL = "SELECT LlicenciaActivada FROM peticions WHERE CodiEmpresa=@CodiEmpresa and UsuariWindows=@UsuariWindows And NomPC=@NomPC and Programa='VALTEREN' "
                                    lMySqlCmd = New MySqlCommand(lSQL)
                                    lMySqlCmd.Connection = mMySqlConn
                                    lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                                    lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                                    lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                                    lDato = New Object
                                    lDato = lMySqlCmd.ExecuteScalar

                                    If lDato = 1 Then

                                        MsgBox(Trad("Aquesta llicència ja ha estat activada anteriorment{ES}Esta licencia ya ha sido activada con anterioridad", "", False), MsgBoxStyle.Exclamation)

                                        ' From the utilities menu the form stays open with sending
                                        ' disabled; at startup the form closes.
                                        If mVenimMenuUtilitats Then
                                            btnEnviar.Enabled = False
                                        Else
                                            Me.Close()
                                        End If

                                    Else

                                        'En mysql modifico el camp "LlicenciaActivada" = 1 per a indicar que ja l'he activada i que no cal tornar-la a activar si pas per aquí de nou'
                                        lSQL = "SELECT Numllicencia FROM peticions WHERE CodiEmpresa=@CodiEmpresa and UsuariWindows=@UsuariWindows And NomPC=@NomPC and Programa='VALTEREN' "
                                        ' The license number is read before the flag update so the
                                        ' server-stored value is what GenerarLlicenciaValteRen
                                        ' receives.
                                        lMySqlCmd = New MySqlCommand(lSQL)
                                        lMySqlCmd.Connection = mMySqlConn
                                        lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                                        lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                                        lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                                        lDato = New Object
                                        lDato = lMySqlCmd.ExecuteScalar

                                        Dim lResultado As Integer = 0
                                        'actualitzem l'estat
                                        lSQL = "update gemwin_gemwin.peticions" &
                                                " set LlicenciaActivada=1 " &
                                                " where CodiEmpresa=@CodiEmpresa" &
                                                " And UsuariWindows=@UsuariWindows" &
                                                " And NomPC=@NomPC" &
                                                " And Programa='VALTEREN'"

                                        ' The flag is written before the local license is
                                        ' generated, so if generation then fails the row already
                                        ' reads as activated and the next Load takes the "already
                                        ' activated" branch.
                                        lMySqlCmd = New MySqlCommand(lSQL)
                                        lMySqlCmd.Connection = mMySqlConn
                                        lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", txtEmpresa.Text)
                                        lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                                        lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                                        lResultado = lMySqlCmd.ExecuteNonQuery()

                                        ' Only exactly one affected row counts as success; zero or
                                        ' several rows give the state-change error and no license
                                        ' is generated.
                                        If lResultado = 1 Then
                                            ' A return of 1 is treated as success; any other value
                                            ' shows the registration error, and the form is
                                            ' handled the same way as on success.
                                            If GenerarLlicenciaValteRen(lDato) = 1 Then
                                                MsgBox(Trad("Llicència registrada correctament{ES}Licencia registrada correctamente", "", False), MsgBoxStyle.Information)
                                                mNoTancarValteRen = True
                                                If mVenimMenuUtilitats Then
                                                    btnEnviar.Enabled = False
                                                Else
                                                    Me.Close()
                                                End If
                                            Else
                                                MsgBox(Trad("Error al registrar la llicència{ES}Error al registrar la licencia", "", False), MsgBoxStyle.Exclamation)
                                                If mVenimMenuUtilitats Then
                                                    btnEnviar.Enabled = False
                                                Else
                                                    Me.Close()
                                                End If
                                            End If
                                        Else
                                            MsgBox(Trad("Error al registrar la llicència, canvi d'estat{ES}Error al registrar la licencia cambio de estado", "", False), MsgBoxStyle.Exclamation)
                                        End If

                                    End If

                                ' Rejected request: sending is disabled and the observations box
                                ' shows the rejection text instead of the stored notes.
                                Case "2"
                                    MsgBox(Trad("Llicència rebutjada{ES}Licencia rechazada", "", False), MsgBoxStyle.Exclamation)
                                    btnEnviar.Enabled = False
                                    txtObservacions.Text = Trad("Llicència desactivada o rebutjada{ES}Licencia desactivada o rechazada", "", False)
                                ' Estat 3 is what btnEliminarRegistre writes, so both actions are
                                ' withdrawn here.
                                Case "3"
                                    btnEliminarRegistre.Visible = False
                                    btnEnviar.Enabled = False
                                    MsgBox(Trad("La llicència ha estat eliminada des de ValteRen, per tornar-la a activar cal posar-se en contacte amb TelriTo{ES}La licencia se ha eliminado manualmente des de ValteRen, para activar-la de nuevo ponerse en contacto con TelriTo", "", False), MsgBoxStyle.Exclamation)
                                ' Covers any other code, including a NULL Estat.
                                Case Else
                                    MsgBox(Trad("Registre incorrecte, posar-se en contacte amb TelriTo{ES}Registro incorrecto, ponerse en contacto con TelriTo", "", False), MsgBoxStyle.Exclamation)
                            End Select
                        Else
                            ' No matching row: the observations box is unlocked again, but the
                            ' company code stays fixed from the saved setting.
                            MsgBox(Trad("No existeix la petició de llicència a la BD{ES}No existe la petición de licencia en la BD", "", False), MsgBoxStyle.OkOnly)
                            txtObservacions.Enabled = True
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("frmValteRenRegistre_Load" & fCR(1) & ex.Message & fCR(1), MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' The return value is set to 0 at the start and not changed afterwards, so callers always get
    ''' 0; outcomes are reported through message boxes and control state. With no existing request,
    ''' the company must exist in empreses and the user/machine pair must be absent from llicencies
    ''' for VALTEREN before a row is inserted. With an existing request, a confirmed update resets
    ''' it to pending and exits the application.
    ''' </summary>
    Public Function CrearNouRegistre(mMySqlCon As MySqlConnection, pCodiEmpresa As String, pUsuariWindows As String, pNomPc As String, pObservacions As String) As Long
        Dim lMySqlCmd As MySqlCommand
        Dim lDato As Object

        Dim lOk As Boolean = False
        Dim lSQL As String
        Dim lResultado As Integer = 0

        'La versió del programa
        Dim lExeVersio As String = GetSetting("ValteRen", "Settings", "ExeVersió", "")

        'El idioma inicial
        Dim lIdiomaInicial As String = GetSetting(Application.ProductName, "Settings", "IdiomaInicial", "")

        CrearNouRegistre = 0

        Try
            'Miro si ja tenim petició per aquesta empresa
            lSQL = "SELECT CodiEmpresa FROM peticions WHERE CodiEmpresa=@CodiEmpresa and UsuariWindows=@UsuariWindows And NomPC=@NomPC and Programa='VALTEREN'"
            lMySqlCmd = New MySqlCommand(lSQL)
            lMySqlCmd.Connection = mMySqlCon
            lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", pCodiEmpresa)
            lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", pUsuariWindows)
            lMySqlCmd.Parameters.AddWithValue("@NomPC", pNomPc)
            lDato = New Object
            lDato = lMySqlCmd.ExecuteScalar

            'Verificar que la nova petició sigui de una empresa existent
            If IsNothing(lDato) Then
                'amb el codi de l'empresa miro si existeix
                lSQL = "SELECT EmpCodi FROM empreses WHERE EmpCodi=@CodiEmpresa"
                ' A missing company stops here with a message; nothing is written.
                lMySqlCmd = New MySqlCommand(lSQL)
                lMySqlCmd.Connection = mMySqlCon
                lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", pCodiEmpresa)
                lDato = New Object
                lDato = lMySqlCmd.ExecuteScalar
                If IsNothing(lDato) Then
                    ' The code is passed through aSqlString only for display in the message.
                    MsgBox(Trad("Codi empresa {ES}Código de empresa ", "", False) & aSqlString(pCodiEmpresa, False) & Trad(" no trobat{ES} no encontrado", "", False), MsgBoxStyle.OkOnly)
                Else

                    ' A match in llicencies means this user and machine already hold a license for
                    ' the company, so no request is inserted.
                    lSQL = "SELECT LlicUsuari FROM llicencies" &
                            " WHERE LlicEmpCodi=@CodiEmpresa and LlicUsuariWindows=@UsuariWindows" &
                            " and LlicNomPC=@NomPC" &
                            " and LlicPrograma='VALTEREN'"

                    lMySqlCmd = New MySqlCommand(lSQL)
                    lMySqlCmd.Connection = mMySqlCon
                    lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", pCodiEmpresa)
                    lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", pUsuariWindows)
                    lMySqlCmd.Parameters.AddWithValue("@NomPC", pNomPc)
                    lDato = New Object
                    lDato = lMySqlCmd.ExecuteScalar

                    'Verificar si l'usuari per aquesta empresa ja existeix
                    If IsNothing(lDato) Then
                        ' Estat is not supplied, so the new row takes the table's default; Usuari
                        ' receives the Windows user as well.
                        lSQL = "INSERT INTO peticions " &
                               "(CodiEmpresa, Usuari, UsuariWindows, NomPc, Programa, DataPeticio, VersioPrograma, Observacions, IdiomaInicial) " &
                               "VALUES (@CodiEmpresa, @Usuari, @UsuariWindows, @NomPc, 'VALTEREN', @DataPeticio, @VersioPrograma, @Observacions, @IdiomaInicial)"

                        lMySqlCmd = New MySqlCommand(lSQL)
                        lMySqlCmd.Connection = mMySqlCon
                        lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", pCodiEmpresa)
                        lMySqlCmd.Parameters.AddWithValue("@Usuari", pUsuariWindows)
                        lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", pUsuariWindows)
                        lMySqlCmd.Parameters.AddWithValue("@NomPc", pNomPc)
                        lMySqlCmd.Parameters.AddWithValue("@DataPeticio", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                        lMySqlCmd.Parameters.AddWithValue("@VersioPrograma", Strings.Left(lExeVersio, 8))
                        lMySqlCmd.Parameters.AddWithValue("@Observacions", pObservacions)
                        lMySqlCmd.Parameters.AddWithValue("@IdiomaInicial", lIdiomaInicial)
                        lResultado = lMySqlCmd.ExecuteNonQuery()

                        ' Reached only if the insert did not throw, so the local activation record
                        ' is written after the server row exists; the inputs are then locked
                        ' against a second request.
                        GuardarRegistreActivacio(pCodiEmpresa, pUsuariWindows)
                        txtEmpresa.Enabled = False
                        txtObservacions.Enabled = False
                        btnEnviar.Enabled = False

                        MsgBox(Trad("Petició registrada correctament{ES}Petición registrada correctamente", "", False))

                    Else
                        MsgBox(Trad("L'usuari '{ES}El usuario '", "", False) & pNomPc & "/" & pUsuariWindows & Trad("' ja existeix en l'empresa {ES} ya existe en la empresa ", "", False) & pCodiEmpresa, MsgBoxStyle.OkOnly)
                    End If

                End If
            Else
                'Miro si pot modificar la petició existent
                If MsgBox(Trad("La petició de llicència per aquest equip ja ha estat feta amb anterioritat, vols continuar i modificar la llicència actual per aquest usuari?{ES}La petición de licencia para este equipo ya ha sido hecha con anterioridad, desea continuar y modificar la licéncia actual para este usuario?", "", False), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                    'Decidim actualitzar a mysql una petició existent
                    lSQL = "update gemwin_gemwin.peticions" &
                             " set Estat=0, UsuariWindows=@NouUsuariWindows, NomPc=@NouNomPc" &
                        ", DataPeticio=@DataPeticio, DataAcceptacio='', VersioPrograma=@VersioPrograma, Observacions=@Observacions, NumLlicencia='' , ModificacioLlicencia=1, IdiomaInicial=@IdiomaInicial" &
                        " where CodiEmpresa=@CodiEmpresa" &
                        " And UsuariWindows=@UsuariWindows" &
                        " And NomPC=@NomPC" &
                        " And Programa='VALTEREN'"

                    ' SET takes the parameter values while WHERE takes the labels; from the send
                    ' button they are the same label values, so the key columns keep their values.
                    ' Estat goes back to 0 (pending, as Load reads it), NumLlicencia is cleared,
                    ' and ModificacioLlicencia is set to 1.
                    lMySqlCmd = New MySqlCommand(lSQL)
                    lMySqlCmd.Connection = mMySqlCon
                    lMySqlCmd.Parameters.AddWithValue("@NouUsuariWindows", pUsuariWindows)
                    lMySqlCmd.Parameters.AddWithValue("@NouNomPc", pNomPc)
                    lMySqlCmd.Parameters.AddWithValue("@DataPeticio", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                    lMySqlCmd.Parameters.AddWithValue("@VersioPrograma", Strings.Left(lExeVersio, 8))
                    lMySqlCmd.Parameters.AddWithValue("@Observacions", pObservacions)
                    lMySqlCmd.Parameters.AddWithValue("@IdiomaInicial", lIdiomaInicial)
                    lMySqlCmd.Parameters.AddWithValue("@CodiEmpresa", pCodiEmpresa)
                    lMySqlCmd.Parameters.AddWithValue("@UsuariWindows", lblUsuariWindows.Text)
                    lMySqlCmd.Parameters.AddWithValue("@NomPC", lblNomPC.Text)
                    lResultado = lMySqlCmd.ExecuteNonQuery()

                    ' The local record is saved again with the updated company and user before the
                    ' application exits.
                    GuardarRegistreActivacio(pCodiEmpresa, pUsuariWindows)
                    txtEmpresa.Enabled = False
                    txtObservacions.Enabled = False
                    btnEnviar.Enabled = False

                    MsgBox(Trad("Petició registrada correctament{ES}Petición registrada correctamente", "", False))

                    'no volem preguntes pq pugui verificar amb "no" i no tanqui
                    pbTancarSenseCondicions = True
                    ' Exits even after a successful update, so the next start runs Load and shows
                    ' the pending state.
                    Application.Exit()

                End If
            End If

        Catch ex As Exception
            MsgBox("frmValteRenRegistre.CrearNouRegistre" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function
    ''' <summary>
    ''' Only an open connection is closed and disposed; a closed one is left as it is.
    ''' </summary>
    Private Sub TancarMySQL()
        If mMySqlConn.State = ConnectionState.Open Then
            mMySqlConn.Close()
            mMySqlConn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The company code is uppercased here, e.g. "ab12" is sent as "AB12", while Load and the
    ''' delete button use txtEmpresa.Text as it stands.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        CrearNouRegistre(mMySqlConn, UCase(txtEmpresa.Text), lblUsuariWindows.Text, lblNomPC.Text, txtObservacions.Text)

    End Sub
End Class
