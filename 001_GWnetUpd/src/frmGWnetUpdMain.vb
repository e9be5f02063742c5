Imports System.IO
Imports System.Net
Imports System.Security.Principal

Public Class frmGWnetUpdMain

#Region " Declaracions Generals "

    ''' <summary>
    ''' Set True in Load and cleared on the first Activated event, so the identity and licence text
    ''' boxes are filled only once per run.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Holds "CA" or "ES". Every message and status text in the form picks between two fixed
    ''' strings based on this value.
    ''' </summary>
    Private mIdioma As String
    ''' <summary>
    ''' Company, licence and update-log objects shared across the form. zCarregar fills the company
    ''' and licence objects, btnActualitzar_Click reads their flags, and zGestionarResultats writes
    ''' the final result through the update-log and licence objects.
    ''' </summary>
    Private mClsEmpresa As New clsMySqlEmpresa
    Private mClsLlicència As New clsMySqlLlicència
    Private mClsActualització As New clsMySqlActualització
    ''' <summary>
    ''' Id returned by CrearNouRegistre for the log row of the program being updated. Zero means the
    ''' insert failed. zGestionarResultats passes it to Desar, so it must be set before any result
    ''' other than INS or SEL is reported.
    ''' </summary>
    Private mActId
    Private mQuants As Integer
    ''' <summary>
    ''' Installed version strings read from the executables in the startup folder by zCarregar. They
    ''' stay empty when the file is missing. They fill the grid's local-version column, are logged
    ''' as the previous version, and are compared with the web version in zDescarregar.
    ''' </summary>
    Private mVersióGemWinInstalada As String
    Private mVersióValteRenInstalada As String
    Private mVersióGemCarInstalada As String
    Private mVersióGwReportInstalada As String
    Private mVersióSiiInstalada As String
    ''' <summary>
    ''' Web version taken from the selected grid row. On a successful update it is written to the
    ''' log record and to the licence as its last version.
    ''' </summary>
    Private mVersióDisponible As String
    ''' <summary>
    ''' Working folders set by zDescarregar. The Update and BackUp folders are subfolders of the
    ''' Download folder under the startup path.
    ''' </summary>
    Private mCamíCarpetaDownload As String
    Private mCamíCarpetaUpdate As String
    Private mCamíCarpetaBackUp As String
    ''' <summary>
    ''' ZIP file name from the grid row. It is appended to the download address and is also the
    ''' local file name inside the Download folder.
    ''' </summary>
    Private mVerZip As String
    Private mPrograma As String
    Private mCamíArxiuDescarregar As String
    ''' <summary>
    ''' False after Connect and True after Ctrl+F1. It switches zCarregar between listing only each
    ''' program's newest available version and listing every version row.
    ''' </summary>
    Private mVersionsTotes As Boolean
    Private mWinIdent As WindowsIdentity

#Region " Connexions "

    '----MySQL
    Private mMySqlConn As MySql.Data.MySqlClient.MySqlConnection

    '-Empresa
    Private mMySqlEmpAdapt As MySql.Data.MySqlClient.MySqlDataAdapter
    Private mMySqlEmpTable As DataTable
    Private mMySqlEmpRow As DataRow

    '-Llicència
    Private mMySqlLlicAdapt As MySql.Data.MySqlClient.MySqlDataAdapter
    Private mMySqlLlicTable As DataTable
    Private mMySqlLlicRow As DataRow

    '-Actualitzacions
    Private mMySqlActuAdapt As MySql.Data.MySqlClient.MySqlDataAdapter
    Private mMySqlActuTable As DataTable
    Private mMySqlActuRow As DataRow
    Private mMySqlActuCommandBuilder As MySql.Data.MySqlClient.MySqlCommandBuilder
    Private mMySqlActuPrimaryKeys(0) As System.Data.DataColumn

#End Region

    Private mSelect As String
    ''' <summary>
    ''' Set True by btnConectar_Click, so FormClosing only calls TancarMySQL after a connection
    ''' attempt has been made.
    ''' </summary>
    Private mMySqOberta As Boolean

#End Region

#Region " Codis de resultat "
    ''' <summary>
    ''' Result messages, filled in the chosen language during Load. zGestionarResultats maps each
    ''' result code to one of these fields.
    ''' </summary>
    Dim msgBackUp0 As String
    Dim msgDwnCancUsr As String
    Dim msgDwnZip0 As String
    Dim msgEmp0 As String
    Dim msgEmpUsr0 As String
    Dim msggwUbic0 As String
    Dim msgINS As String
    Dim msgNoAutor As String
    Dim msgSEL As String
    Dim msgUnZip0 As String
    Dim msgReplace0 As String
    Dim msgNoAutoritz As String
    Dim msgErrorGeneric As String
    Dim msgOK As String
#End Region

#Region " Rutines Generals "
    '-----------------------------------------------------------

    Private Sub frmGwRepUpdMain_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' The identity is read here rather than in Load. btnActualitzar_Click and the
        ' failed-identification log in zCarregar use mWinIdent.Name, so both depend on this first
        ' activation having run.
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                mWinIdent = WindowsIdentity.GetCurrent()
                txtLicEmpCodi.Text = pbLlicEmpresa
                txtLicUsuari.Text = pbLlicUsuari

            End If
        Catch ex As Exception
            ' Errors are only shown, with the current status text appended, so a failure here does
            ' not stop the form.
            MsgBox(Me.Name & " _Activated" & lblQuePassa.Text & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes and disposes the connection only while it is open. A connection that is already
    ''' closed is left as it is.
    ''' </summary>
    Private Sub TancarMySQL()
        If mMySqlConn.State = ConnectionState.Open Then
            mMySqlConn.Close()
            mMySqlConn.Dispose()
        End If
    End Sub
    Private Sub frmGWnetUpdMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The guard avoids touching mMySqlConn before Connect has ever been pressed, when the
            ' connection object has not been created yet.
            If mMySqOberta Then TancarMySQL()
        Catch ex As Exception
            MsgBox(Me.Name & " _FormClosing" & lblQuePassa.Text & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub frmGWnetUpdMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F1 reloads the grid with every version. Unchecking the box raises
        ' chkSeleccio_CheckedChanged, which enables the grid and selects only the first row.
        ' Disabling the box keeps the user picking rows by hand until Connect resets it.
        If e.KeyData = (Keys.Control Or Keys.F1) Then
            e.Handled = True
            mVersionsTotes = True
            chkSeleccio.Checked = False
            chkSeleccio.Enabled = False
            zCarregar()
        End If
    End Sub

#End Region

    Private Sub frmGwRepUpdMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim FaltMySql As Boolean = False

#Region " Identificació del programa Principal "
        Try
            ' FaltMySql is True only while RegistreMySQL runs. If that call throws, the catch
            ' block shows the missing-connector dialog and exits the application; errors after it
            ' only show a message.
            FaltMySql = True
            Call RegistreMySQL("MySQL")
            FaltMySql = False

            mMySqOberta = False
            mVersionsTotes = False

#End Region

            ' Fixing both size limits at height 260 keeps the form in its compact state with the
            ' grid hidden. zCarregar enlarges it to 440 only when company and licence both
            ' validate.
            Me.MaximumSize = New Size(Me.Width, 260)
            Me.MinimumSize = New Size(Me.Width, 260)

            Dim i As Integer = 0
            mPrimeraActivació = True
            ' Company code, initial language and .NET key are read from the registry through
            ' GetSetting. Each defaults to an empty string, and the user comes from the Windows
            ' session.
            pbLlicEmpresa = GetSetting("ValteRen", "Settings", "CodiEmpresa", "")
            pbLlicUsuari = Environment.UserName
            pbIdiomaInicial = GetSetting("ValteRen", "Settings", "IdiomaInicial", "")
            ' Only "CA" or "AN" select the "CA" texts. Any other value, including an empty
            ' setting, gives "ES".
            mIdioma = IIf(pbIdiomaInicial = "CA" Or pbIdiomaInicial = "AN", "CA", "ES")

            lblQuePassa.Text = ""
            lblQuePassa.Refresh()
            lblEmpNom.Text = "-"
            lblEmpNom.Refresh()
            lblEmpActiu_Actualitzable.Text = "-"
            lblEmpActiu_Actualitzable.ForeColor = Color.Navy
            lblEmpActiu_Actualitzable.Refresh()
            lblLlicVal.Text = "-"
            lblLlicVal.ForeColor = Color.Navy
            lblLlicVal.Refresh()
            lblLlicUsuari.Text = "-"
            lblLlicUsuari.ForeColor = Color.Navy
            lblLlicUsuari.Refresh()
            lblNomPC.Text = System.Environment.MachineName

            ' Each licence code is appended, with ", " between entries, so a result of {"A","B"}
            ' shows as "A, B". A Nothing result leaves the box empty.
            pbLlicència = LlicènciaGW()
            txtLlicència.Text = ""
            If IsNothing(pbLlicència) Then
            Else
                For i = 0 To pbLlicència.GetUpperBound(0)
                    If i > 0 Then txtLlicència.Text &= ", "
                    txtLlicència.Text &= pbLlicència(i)
                Next
            End If

            pbLlicenciaNet = GetSetting("ValteRen", "Settings", "ClauProducte", "")
            txtLlicenciaNet.Text = pbLlicenciaNet

            Me.Text = "TelriTo - GemWin Updater - ver. " & VersióFormat(Application.ProductVersion) & "     MySQL V 9.0.0"


            ' The language branch sets the result messages and the dialog texts. Only the "ES"
            ' branch rewrites button and label captions; the "CA" branch keeps the captions set at
            ' design time.
            Dim frm As New frmGWnetUpdComprova
            With frm
                If mIdioma = "CA" Then
                    msgBackUp0 = "Error eliminant el BackUp antic."
                    msgDwnCancUsr = "Descàrrega cancelada per l'usuari."
                    msgDwnZip0 = "Descàrrega del ZIP incompleta."
                    msgEmp0 = "Identificació Empresa incorrecta."
                    msgEmpUsr0 = "Identificació Empresa/Usuari incorrecta."
                    msggwUbic0 = "El programa no existeix o no és a la ubicació actual."
                    msgINS = "Error INSERT de base de dades."
                    msgNoAutor = "Actualització no autoritzada."
                    msgSEL = "Error SELECT de base de dades."
                    msgUnZip0 = "Error desenzipant el fitxer ZIP."
                    msgReplace0 = "Error substituint els fitxers definitius."
                    msgErrorGeneric = "Error en el procés d'actualització"
                    msgOK = "Actualització correcta."
                    msgNoAutoritz = "Usuari no autoritzat."
                    frm.Label1.Text = "Hi ha hagut un error en la connexió a la base de dades MySQL"
                    frm.Label2.Text = "Comprova que:"
                    frm.Label3.Text = "- Tinguis connexió a internet"
                    frm.Label4.Text = "- Tinguis el conector MySQL Instal·lat, descarrega"
                    frm.Label5.Text = "- Que el Firewall i/o l'antivirus de l'equip no bloquegin la connexió a la base de dades"
                Else
                    msgBackUp0 = "Error eliminando el BackUp antiguo."
                    msgDwnCancUsr = "Descarga cancelada por el usuario."
                    msgDwnZip0 = "Descarga del ZIP incompleta."
                    msgEmp0 = "Identificación de Empresa incorrecta."
                    msgEmpUsr0 = "Identificación de Empresa/Usuario incorrecta."
                    msggwUbic0 = "El programa no existe o no se encuentra en la ubicación actual."
                    msgINS = "Error INSERT de base de datos."
                    msgNoAutor = "Actualización no autorizada."
                    msgSEL = "Error SELECT de base de datos."
                    msgUnZip0 = "Error desenzipando el fichero ZIP."
                    msgReplace0 = "Error sustituyendo los ficheros definitivos."
                    msgErrorGeneric = "Error en el proceso de actualización"
                    msgOK = "Actualitzación correcta."
                    msgNoAutoritz = "Usuario no autorizado."
                    frm.Label1.Text = "Ha habido un error en la conexión a la base de datos MySQL"
                    frm.Label2.Text = "Comprueba que:"
                    frm.Label3.Text = "- Tengas conexión a internet"
                    frm.Label4.Text = "- Tengas el conector MySQL Instalado, descarrega"
                    frm.Label5.Text = "- Que el Firewall y/o el antivirus del equipo no bloquee la connexión a la base de datos"

                    ' These caption overrides exist only in this branch.
                    btnConectar.Text = "Conectar"
                    btnActualitzar.Text = "Actualizar"
                    chkSeleccio.Text = "Todos"
                    lblLlicencia.Text = "Lic: GW.OLD"
                    lblLlicenciaNet.Text = "Lic: GW.NET"
                    lblUsuari.Text = "Usuario"
                    GrBxIdentificació.Text = "Datos de identificación de GemWin :"

                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " _Load " & lblQuePassa.Text & vbCrLf & ex.Message)
            ' Reached only when the connector registration threw: the app cannot reach MySQL
            ' without it, so the user is told and the application ends.
            If FaltMySql Then
                Dim frm As New frmGWnetUpdComprova
                frm.Label1.Text = "Falta el connector MySql"
                frm.Label3.Visible = False
                frm.Label5.Visible = False
                frm.ShowDialog()
                frm.Dispose()
                Application.Exit()

            End If
        End Try
    End Sub

#Region " Botons "

    ''' <summary>
    ''' Runs once for each selected grid row. For each row it records a pending log entry, checks
    ''' the company and licence flags loaded by zCarregar, runs zDescarregar, and reports the
    ''' outcome through zGestionarResultats, which also completes the log entry.
    ''' </summary>
    Private Sub btnActualitzar_Click(sender As Object, e As EventArgs) Handles btnActualitzar.Click

        Try
            Dim NomFitx As Boolean = False
            Dim VersióInstalada As String = ""

            ' With the select-all box checked every row is selected, so every listed program is
            ' processed in turn, each with its own confirmation dialog.
            For Each row As DataGridViewRow In dgv1.SelectedRows
                mPrograma = row.Cells("VerPrograma").Value

                ' Chooses the installed version to log as the previous one. A program name outside
                ' these cases keeps the value from the previous row.
                Select Case mPrograma
                    Case "GWReport"
                        VersióInstalada = mVersióGwReportInstalada

                    Case "GemWin"
                        VersióInstalada = mVersióGemWinInstalada

                    Case "GemCar"
                        VersióInstalada = mVersióGemCarInstalada

                    Case "SII"
                        VersióInstalada = mVersióSiiInstalada

                End Select

                mVerZip = row.Cells("VerZip").Value
                mVersióDisponible = row.Cells("VerVersio").Value

                lblQuePassa.Text = IIf(mIdioma = "CA", "Cercant nou Id d'actualització", "Buscando nuevo Id de actualización")
                lblQuePassa.Refresh()
                lblQuePassa.Text = IIf(mIdioma = "CA", "Creant el registre d'actualització", "Creando el registro de actualización")
                lblQuePassa.Refresh()
                ' Reset per row so that a failed insert is recognised by the zero check below and
                ' not by a stale id.
                mActId = 0
                With mClsActualització
                    ' Buidar empties the shared record before it is refilled, because the same
                    ' object is reused for every row.
                    .Buidar()
                    .ActActualitzador = Application.ProductName
                    .ActActualitzadorVersio = VersióFormat(Application.ProductVersion)
                    .ActEmpCodi = txtLicEmpCodi.Text
                    .ActLlicUsuari = txtLicUsuari.Text
                    .ActObservacions = ""
                    .ActPrograma = mPrograma
                    ' "PI" is the initial result. zGestionarResultats later overwrites ActResultat
                    ' with the final code and saves it with Desar under mActId.
                    .ActResultat = "PI"
                    .ActVersioDesc = mVerZip
                    .ActVersioAnt = VersióInstalada
                    .ActWinPc = Dns.GetHostName()
                    .ActWinUser = Replace(mWinIdent.Name, "\", "··")
                    mActId = .CrearNouRegistre(mMySqlConn)
                    ' A zero id means no log row exists. "INS" is one of the two codes for which
                    ' zGestionarResultats skips Desar. The connection is closed and the remaining
                    ' selected rows are not processed.
                    If mActId = 0 Then
                        zGestionarResultats("INS")
                        mMySqlConn.Close()
                        Exit Sub
                    End If
                End With

                lblQuePassa.Text = IIf(mIdioma = "CA", "Comprovant llicència d'usuari", "Comprobando licencia de usuario")
                lblQuePassa.Refresh()
                lblEmpNom.Text = mClsEmpresa.EmpNom
                btnConectar.Visible = False

                ' Both flags come from the last zCarregar run. Either one being false reports
                ' "NoAutoritz" for this row without downloading anything.
                If Not mClsEmpresa.EmpActualitzable Or Not mClsLlicència.LlicPotActualitzar Then
                    zGestionarResultats("NoAutoritz")
                Else
                    Cursor.Current = Cursors.Default

                    lblQuePassa.Text = IIf(mIdioma = "CA", "Descarregant l'actualització", "Descargando la actualización")
                    lblQuePassa.Refresh()

                    ' Both sides are upper-cased, so the match ignores case. Each branch passes
                    ' that program's installed version so zDescarregar can compare it with
                    ' mVersióDisponible.
                    Select Case mPrograma.ToUpper
                        Case "GwReport".ToUpper
                            If zDescarregar(mVersióGwReportInstalada) Then
                                zGestionarResultats("OK")
                            Else
                                zGestionarResultats("NOK")
                            End If

                        Case "GemWin".ToUpper
                            If zDescarregar(mVersióGemWinInstalada) Then
                                zGestionarResultats("OK")
                            Else
                                zGestionarResultats("NOK")
                            End If

                        Case "GemCar".ToUpper
                            If zDescarregar(mVersióGemCarInstalada) Then
                                zGestionarResultats("OK")
                            Else
                                zGestionarResultats("NOK")
                            End If
                        Case "SII".ToUpper
                            If zDescarregar(mVersióSiiInstalada) Then
                                zGestionarResultats("OK")
                            Else
                                zGestionarResultats("NOK")
                            End If

                    End Select

                End If
            Next

            ' The cursor is reset once after all rows, because zDescarregar sets the wait cursor
            ' for each download.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' After the error text, the connection-help dialog is shown, since most failures here
            ' come from the database calls.
            MsgBox(Me.Name & " Actualitzar_Click" & lblQuePassa.Text & vbCrLf & ex.Message)
            Dim frm As New frmGWnetUpdComprova
            frm.ShowDialog()
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fresh connection, then validates the company, then the licence. It stops early on an
    ''' inactive or non-updatable company or a failed licence check, leaving the form compact.
    ''' Otherwise it builds a filter from the programs found in the startup folder, loads their web
    ''' versions into the grid, and either enlarges the form or logs a failed-identification record.
    ''' </summary>
    Private Sub zCarregar()


        ' Neteja de pantalla
        Try
            lblQuePassa.Text = ""
            Cursor.Current = Cursors.WaitCursor

            lblQuePassa.Text = IIf(mIdioma = "CA", "Obrint connexió MySql", "Abriendo conexión MySQL")
            lblQuePassa.Refresh()
            ' zCarregar can run again after Connect or Ctrl+F1, so the previous connection object
            ' is disposed before a new one is opened.
            If mMySqlConn IsNot Nothing Then mMySqlConn.Dispose()
            mMySqlConn = New MySql.Data.MySqlClient.MySqlConnection()
            mMySqlConn.ConnectionString = pbMySqlConnectionString
            mMySqlConn.Open()

            lblQuePassa.Text = IIf(mIdioma = "CA", "Validació d'usuari", "Validación de usuario")
            lblQuePassa.Refresh()
            lblEmpNom.Text = "-"
            lblEmpNom.Refresh()
            lblEmpActiu_Actualitzable.Text = "-"
            lblEmpActiu_Actualitzable.ForeColor = Color.Navy
            lblEmpActiu_Actualitzable.Refresh()
            lblLlicVal.Text = "-"
            lblLlicVal.ForeColor = Color.Navy
            lblLlicVal.Refresh()
            lblLlicUsuari.Text = "-"
            lblLlicUsuari.ForeColor = Color.Navy
            lblLlicUsuari.Refresh()


            ' Carregar la Empresa
            With mClsEmpresa
                ' The code is trimmed and upper-cased before lookup. An empty EmpCodi afterwards
                ' means no company was found.
                .Carregar(mMySqlConn, UCase(Trim(txtLicEmpCodi.Text)))
                If .EmpCodi <> "" Then
                    lblEmpNom.Text = .EmpNom
                    ' An inactive or non-updatable company leaves the sub here. The licence check,
                    ' the grid load and the failed-identification log are all skipped.
                    If Not .EmpActiu Then

                        lblEmpActiu_Actualitzable.Text = "Inactiva"
                        lblEmpActiu_Actualitzable.BackColor = Color.Red
                        Exit Sub
                    Else
                        If Not .EmpActualitzable Then
                            lblEmpActiu_Actualitzable.Text = IIf(mIdioma = "CA", "No actualitzable", "No actualizable")
                            lblEmpActiu_Actualitzable.ForeColor = Color.Red
                            Exit Sub
                        Else
                            ' The text must begin with "Actualit" because the final size check and
                            ' dgv1_CellEnter test the label with StartsWith("Actuali"). Each
                            ' optional module is appended and its flag set for the file filter and
                            ' the report clean-up.
                            lblEmpActiu_Actualitzable.Text = _
                                IIf(mIdioma = "CA", "Actualit.", "Actualit.")
                            If .EmpCostos Then
                                lblEmpActiu_Actualitzable.Text += _
                                    IIf(mIdioma = "CA", " + CentresCost", " + CentrosCoste")
                                mEmpCostos = True
                            End If
                            If .EmpCartera Then
                                lblEmpActiu_Actualitzable.Text += _
                                    IIf(mIdioma = "CA", " + Cartera", " + Cartera")
                                mEmpCartera = True
                            End If
                            If .EmpAmortitzacions Then
                                lblEmpActiu_Actualitzable.Text += _
                                    IIf(mIdioma = "CA", " + Amortitzacions", " + Amortizaciones")
                                mEmpAmortitzacions = True
                            End If
                            If .EmpSII Then
                                lblEmpActiu_Actualitzable.Text += _
                                    IIf(mIdioma = "CA", " + SII", " + SII")
                                mEmpSII = True
                            End If
                        End If
                    End If
                Else
                    ' An unknown company does not stop the sub. The licence check and grid load
                    ' still run, but the company label then fails the final StartsWith test, so
                    ' the form stays compact and a failed-identification record is written.
                    lblEmpNom.Text = IIf(mIdioma = "CA", "**1* NO EXISTEIX ***",
                                                         "*** NO EXISTE ***")
                End If
            End With
            lblEmpNom.Refresh()
            lblEmpActiu_Actualitzable.Refresh()


            ' Carregar la llicència
            With mClsLlicència
                ' The licence is looked up by company code, user name and this machine's name. A
                ' LlicId of zero means no match.
                .Carregar(mMySqlConn, txtLicEmpCodi.Text, txtLicUsuari.Text, lblNomPC.Text)
                If .LlicId <> 0 Then
                    If Not .LlicPotActualitzar Then
                        lblLlicUsuari.Text = IIf(mIdioma = "CA", "No actualitzable", "No actualizable")
                        lblLlicUsuari.ForeColor = Color.Red
                        Exit Sub
                    Else

                        lblLlicUsuari.Text = IIf(mIdioma = "CA", "Actualitzable", "Actualizable")
                        ' Three checks in order: the database has no .NET code, the local key is
                        ' empty, or the two differ. Only an exact match gives a label starting
                        ' with "Actuali", which the final size check requires.
                        If .LlicNet = "" Then
                            lblLlicVal.Text = IIf(mIdioma = "CA", "Codi de llicència no trobat a la BD",
                                                                  "Código de licéncia no encontrado en la BD")
                            lblLlicVal.ForeColor = Color.Red
                            lblQuePassa.Text = IIf(mIdioma = "CA", "Codi de llicència no trobat a la BD",
                                                                   "Código de licéncia no encontrado en la BD")
                            lblQuePassa.Refresh()
                            Exit Sub
                        Else
                            If txtLlicenciaNet.Text = "" Then
                                lblLlicVal.Text = IIf(mIdioma = "CA", "Codi de llicència no trobat",
                                                                      "Código de licéncia no encontrado")
                                lblLlicVal.ForeColor = Color.Red
                                lblQuePassa.Text = IIf(mIdioma = "CA", "Codi de llicència no trobat",
                                                                       "Código de licéncia no encontrado")
                                lblQuePassa.Refresh()
                                Exit Sub
                            Else
                                If .LlicNet = txtLlicenciaNet.Text Then
                                    lblLlicVal.Text = IIf(mIdioma = "CA", "Actualitzable .net",
                                                                      "Actualizable .net")
                                Else
                                    lblLlicVal.Text = IIf(mIdioma = "CA", "Codi de llicència .net erroni",
                                                                      "Código de licéncia .net erroneo")

                                    lblLlicVal.ForeColor = Color.Red
                                    lblQuePassa.Text = IIf(mIdioma = "CA", "Codi de llicència .net erroni",
                                                                      "Código de licéncia .net erroneo")
                                    lblQuePassa.Refresh()
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If
                Else
                    ' A missing licence still lets the grid load, but lblLlicVal stays "-", so the
                    ' form is not enlarged and an EmpUsr0 record is logged.
                    lblLlicUsuari.Text = IIf(mIdioma = "CA", "*2** NO EXISTEIX USUARI o PC  ***",
                                                             "*** NO EXISTE USUARIO o PC ***")
                    lblLlicUsuari.ForeColor = Color.Red
                End If
            End With


            lblQuePassa.Text = IIf(mIdioma = "CA", "Cercant la versió disponible", "Buscando la versión disponible")
            lblQuePassa.Refresh()


            ' The update button stays hidden until dgv1_CellEnter sees a row that has a web
            ' version.
            btnActualitzar.Visible = False

            Dim SQLSelect As String
            ' Contingut del grid
            If mVersionsTotes Then
                ' "(1=1)" gives a fixed base so each program condition can be appended with " and
                ' " or " or ". Comparing against these two exact base strings later tells whether
                ' any program condition has been added yet.
                SQLSelect = "where (1=1)"
            Else
                SQLSelect = "where (1=1) and VerDisponible=1"
            End If
            Dim CurFitx As String
            ' Starts at the number of programs checked below and drops by one for each program
            ' that is absent or not licensed. Zero means there is nothing to list.
            Dim QuantsFitx As Integer = 4
            Dim NomFitx As String

            '- SII
            NomFitx = "Sii.exe"
            ' This program is checked first, so when it qualifies it always opens the "((" group.
            ' It counts only when the company has the matching module flag.
            CurFitx = Path.Combine(Application.StartupPath, NomFitx)
            If mEmpSII Then
                If File.Exists(CurFitx) Then
                    SQLSelect &= " and ((verprograma='SII')"
                    mVersióSiiInstalada = Version.Parse(FileVersionInfo.GetVersionInfo(CurFitx).FileVersion).ToString()
                Else
                    QuantsFitx -= 1
                End If
            Else
                QuantsFitx -= 1
            End If

            '- ValteRen
            NomFitx = "ValteRen.exe"
            CurFitx = Path.Combine(Application.StartupPath, NomFitx)
            If File.Exists(CurFitx) Then
                ' The filter still equals a base string only if no earlier program was added. In
                ' that case this one opens the group with " and ((", and otherwise it joins with "
                ' or (".
                If SQLSelect = "where (1=1)" Or SQLSelect = "where (1=1) and VerDisponible=1" Then
                    SQLSelect &= " and ((verprograma='GemWin')"
                Else
                    SQLSelect &= " or (verprograma='GemWin')"
                End If

                mVersióGemWinInstalada = Strings.Left(FileVersionInfo.GetVersionInfo(CurFitx).ProductVersion, 8)
            Else
                QuantsFitx -= 1
            End If

            '- GemCar
            If mEmpCartera Then
                ' Checked only when the company has the portfolio module.
                NomFitx = "GemCar.exe"
                CurFitx = Path.Combine(Application.StartupPath, NomFitx)
                If File.Exists(CurFitx) Then
                    If SQLSelect = "where (1=1)" Or SQLSelect = "where (1=1) and VerDisponible=1" Then
                        SQLSelect &= " and ((verprograma='GemCar')"
                    Else
                        SQLSelect &= " or (verprograma='GemCar')"
                    End If

                    mVersióGemCarInstalada = Version.Parse(FileVersionInfo.GetVersionInfo(CurFitx).FileVersion).ToString()
                Else
                    QuantsFitx -= 1
                End If
            Else
                QuantsFitx -= 1
            End If

            '- GWReport
            NomFitx = "GWReport.exe"
            CurFitx = Path.Combine(Application.StartupPath, NomFitx)
            If File.Exists(CurFitx) Then
                If SQLSelect = "where (1=1)" Or SQLSelect = "where (1=1) and VerDisponible=1" Then
                    SQLSelect &= " and ((verprograma='GWReport')"
                Else
                    SQLSelect &= " or (verprograma='GWReport')"
                End If

                mVersióGwReportInstalada = Strings.Left(FileVersionInfo.GetVersionInfo(CurFitx).ProductVersion, 8)
            Else
                QuantsFitx -= 1
            End If

            ' Reached only after the module flags and file checks; the message box is the only
            ' output, and the grid keeps its previous contents.
            If QuantsFitx = 0 Then
                MsgBox("No hi ha cap aplicació instal·lada per actualirzar")
                Exit Sub
            End If

            ' The closing parenthesis is added only when a group was opened. For example, with two
            ' programs found: "where (1=1) and VerDisponible=1 and ((verprograma='A') or
            ' (verprograma='B'))".
            If SQLSelect = "where (1=1)" Or SQLSelect = "where (1=1) and VerDisponible=1" Then
                SQLSelect = SQLSelect
            Else
                SQLSelect &= ")"
            End If

            ' A separate connection is used just for the version query and is disposed right after
            ' Fill. mMySqlConn stays open for the logging calls.
            Dim MySqlConnVers As New MySql.Data.MySqlClient.MySqlConnection(pbMySqlConnectionString)
            MySqlConnVers.Open()
            Dim consultaVers As String
            If mVersionsTotes Then
                ' Lists every matching row, grouped by program with the highest verversio first.
                consultaVers = "select verprograma,verversio, verzip FROM versions " & SQLSelect & " Order BY verprograma, verversio DESC"
            Else
                ' The correlated subquery keeps only rows whose verversio equals that program's
                ' highest available one. Group by then collapses them to one row per program, and
                ' MAX chooses among duplicate ZIP names.
                consultaVers = "Select verprograma, Max(verversio) as verversio, MAX(verzip) as verzip From versions " & SQLSelect & " and verversio = (Select Max(v2.verversio) From versions v2 Where v2.verprograma = versions.verprograma and v2.VerDisponible=1) Group by verprograma Order BY verprograma"
            End If
            Dim mMySqlVersAdapt As New MySql.Data.MySqlClient.MySqlDataAdapter(consultaVers, MySqlConnVers)
            Dim mMySqlversTable As New DataTable
            mMySqlVersAdapt.Fill(mMySqlversTable)
            MySqlConnVers.Dispose()
            dgv1.DataSource = mMySqlversTable
            ' The local-version column is unbound and added only once. On reload it survives the
            ' new DataSource and is refilled below.
            If dgv1.Columns.Item("VersióLocal") Is Nothing Then
                dgv1.Columns.Add("VersióLocal", "VersióLocal")
            End If

            Dim i As Integer = 0

            ' The columns are laid out in order (program, local version, web version, ZIP) by
            ' incrementing i. Their names must match the query's column aliases.
            With dgv1.Columns(mMySqlversTable.Columns("VerPrograma").ColumnName)
                .DisplayIndex = i : .Visible = True : .Width = 80 : .HeaderText = "Programa"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            i += 1
            With dgv1.Columns("VersióLocal")
                .DisplayIndex = i : .Visible = True : .Width = 80 : .HeaderText = "VersióLocal"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            i += 1
            With dgv1.Columns(mMySqlversTable.Columns("verversio").ColumnName)
                .DisplayIndex = i : .Visible = True : .Width = 80 : .HeaderText = "VersióWeb"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With
            i += 1

            With dgv1.Columns(mMySqlversTable.Columns("verzip").ColumnName)
                .DisplayIndex = i : .Visible = True : .Width = 150 : .HeaderText = "mVerZip"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            ' The local version is filled by exact program name. A row whose name matches none of
            ' the four cases keeps an empty local-version cell.
            For Each row In dgv1.Rows
                If row.Cells("VerPrograma").Value = "SII" Then
                    row.Cells("VersióLocal").Value = mVersióSiiInstalada
                End If
                If row.Cells("VerPrograma").Value = "GemWin" Then
                    row.Cells("VersióLocal").Value = mVersióGemWinInstalada
                End If
                If row.Cells("VerPrograma").Value = "GemCar" Then
                    row.Cells("VersióLocal").Value = mVersióGemCarInstalada
                End If
                If row.Cells("VerPrograma").Value = "GWReport" Then
                    row.Cells("VersióLocal").Value = mVersióGwReportInstalada
                End If

            Next

            lblQuePassa.Text = ""
            lblQuePassa.Refresh()
            ' The company label starts with "Actualit." and the licence label with
            ' "Actualitzable"/"Actualizable" only when every check passed. Only then does the form
            ' grow to 440 to show the grid and the update button.
            If lblEmpActiu_Actualitzable.Text.StartsWith("Actuali") And lblLlicVal.Text.StartsWith("Actuali") Then
                Me.MaximumSize = New Size(Me.Width, 440)
                Me.MinimumSize = New Size(Me.Width, 440)
            Else
                Dim ClsActu As New clsMySqlActualització
                Dim strVersió As String
                With ClsActu
                    .ActActualitzador = Application.ProductName
                    .ActActualitzadorVersio = VersióFormat(Application.ProductVersion)
                    .ActDataHora = modFuncions.aMySqlDateTime(Now())
                    .ActEmpCodi = txtLicEmpCodi.Text
                    .ActLlicUsuari = txtLicUsuari.Text
                    .ActObservacions = "IDENT.INCORRECTA - versions:"
                    strVersió = mVersióGemWinInstalada
                    If strVersió <> "" Then .ActObservacions &= " GW:" & strVersió
                    strVersió = mVersióGemCarInstalada
                    If strVersió <> "" Then .ActObservacions &= " GC:" & strVersió
                    strVersió = mVersióGwReportInstalada
                    If strVersió <> "" Then .ActObservacions &= " GR:" & strVersió
                    strVersió = mVersióValteRenInstalada
                    If strVersió <> "" Then .ActObservacions &= " GN:" & strVersió
                    strVersió = mVersióSiiInstalada
                    If strVersió <> "" Then .ActObservacions &= " SII:" & strVersió
                    .ActPrograma = ""
                    .ActResultat = "EmpUsr0"
                    .ActVersioDesc = ""
                    .ActVersioAnt = ""
                    .ActWinPc = Dns.GetHostName()
                    .ActWinUser = Replace(mWinIdent.Name, "\", "··")
                    .CrearNouRegistre(mMySqlConn)
                End With
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " Conectar_Click" & lblQuePassa.Text & vbCrLf & ex.Message)
            Dim frm As New frmGWnetUpdComprova
            frm.ShowDialog()
            frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the module flags and the all-versions mode before reloading, so the flags reflect
    ''' only the company loaded now.
    ''' </summary>
    Private Sub btnConectar_Click(sender As Object, e As EventArgs) Handles btnConectar.Click
        ' Neteja de pantalla
        Try
            Me.MaximumSize = New Size(Me.Width, 260)
            Me.MinimumSize = New Size(Me.Width, 260)
            mEmpCostos = False
            mEmpCartera = False
            mEmpAmortitzacions = False
            mEmpSII = False
            mMySqOberta = True
            mVersionsTotes = False
            ' The box is checked before zCarregar rebinds the grid. The SelectAll after the load
            ' is what selects the new rows, because CheckedChanged does not fire when the box was
            ' already checked.
            chkSeleccio.Checked = True
            chkSeleccio.Enabled = True
            zCarregar()
            dgv1.SelectAll()

        Catch ex As Exception
            MsgBox(Me.Name & " Conectar_Click" & lblQuePassa.Text & vbCrLf & ex.Message)
            Dim frm As New frmGWnetUpdComprova
            frm.ShowDialog()
            frm.Dispose()
        End Try

    End Sub

#End Region

#Region " Funcions "

    ''' <summary>
    ''' Compares the two values as Version objects when both parse, which gives numeric order:
    ''' "1.10.0" is newer than "1.9.0". Otherwise it falls back to a VB string comparison. An empty
    ''' installed version never parses, so any non-empty web version compares as newer.
    ''' </summary>
    Private Function zVersióMésNova(ByVal xA As String, ByVal xB As String) As Boolean
        Dim vA As Version = Nothing
        Dim vB As Version = Nothing
        If Version.TryParse(xA, vA) AndAlso Version.TryParse(xB, vB) Then Return vA > vB
        Return xA > xB
    End Function

    Public Function VersióFormat(ByVal xVersió As String) As String
        VersióFormat = ""
        Try
            Dim aVersió() As String = Split(xVersió, ".")
            Dim txtControl As String = ""
            For Each txtControl In aVersió
                If Len(txtControl) < 2 Then
                    txtControl = Strings.Right("00" & txtControl, 2)
                End If
                If VersióFormat <> "" Then VersióFormat &= "."
                VersióFormat &= txtControl
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " VersióFormat" & vbCrLf & ex.Message)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Empties the BackUp folder, then copies every top-level file of the startup folder into it,
    ''' overwriting. Subfolders are not copied. It returns True only if every delete and copy
    ''' succeeds; any exception shows a message and leaves False.
    ''' </summary>
    Private Function zBackUp() As Boolean
        zBackUp = False
        Try
            Dim strFile As String
            For Each strFile In Directory.GetFiles(mCamíCarpetaBackUp)
                File.Delete(strFile)
                lblQuePassa.Text = "Delete " & vbCrLf & strFile
                lblQuePassa.Refresh()
            Next
            For Each strFile In Directory.GetFiles(Application.StartupPath)
                Dim camì As String = Path.Combine(mCamíCarpetaBackUp, Path.GetFileName(strFile))
                File.Copy(strFile, camì, True)
                lblQuePassa.Text = "Copy " & vbCrLf & strFile & vbCrLf & "to   " & vbCrLf & mCamíCarpetaBackUp
                lblQuePassa.Refresh()
            Next
            zBackUp = True
        Catch ex As Exception
            MsgBox(Me.Name & " zBackUp" & vbCrLf & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Maps a result code to its message and shows it; an unknown code shows an empty box. Except
    ''' for INS and SEL, which have no log row to update, the code becomes the log's final result
    ''' and is saved under mActId. For OK, the available version is written to the log and to the
    ''' licence before saving, and the company and user are stored in the registry.
    ''' </summary>
    Private Sub zGestionarResultats(ByVal xTipus As String)
        Dim txtControl As String = ""
        Try
            Select Case xTipus
                Case "BackUp0"
                    txtControl = msgBackUp0

                Case "DwnCancUsr"
                    txtControl = msgDwnCancUsr

                Case "DwnZip0"
                    txtControl = msgDwnZip0

                Case "Emp0"
                    txtControl = msgEmp0

                Case "EmpUsr0"
                    txtControl = msgEmpUsr0

                Case "gwUbic0"
                    txtControl = msggwUbic0

                Case "INS"
                    txtControl = msgINS

                Case "NoAutor"
                    txtControl = msgNoAutor

                Case "SEL"
                    txtControl = msgSEL

                Case "UnZip0"
                    txtControl = msgUnZip0

                Case "Replace0"
                    txtControl = msgReplace0

                Case "NOK"
                    txtControl = msgErrorGeneric

                Case "OK"
                    txtControl = msgOK

                Case "NoAutoritz"
                    txtControl = msgNoAutoritz
            End Select

            MsgBox(txtControl)

            If xTipus <> "INS" And xTipus <> "SEL" Then
                mClsActualització.ActResultat = xTipus
                If xTipus = "OK" Then
                    mClsActualització.ActVersioDesc = mVersióDisponible
                    mClsLlicència.LlicUltVersio = mVersióDisponible
                    mClsLlicència.ActualitzarVersio(txtLicEmpCodi.Text, txtLicUsuari.Text, mMySqlConn)
                End If

                ' Desar runs after the OK branch, so the saved record carries the updated version
                ' description.
                mClsActualització.Desar(mActId, mMySqlConn)

            End If

            If xTipus = "OK" Then
                SaveSetting("GemWin", "Settings", "LlicEmpresa", txtLicEmpCodi.Text)
                SaveSetting("GemWin", "Settings", "LlicUsuari", txtLicUsuari.Text)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " zGestionarResultats" & vbCrLf & lblQuePassa.Text & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the Update folder and everything in it after a successful replace. The caller
    ''' ignores the return value.
    ''' </summary>
    Private Function zDeleteUpdate() As Boolean
        zDeleteUpdate = False
        Try
            If Directory.Exists(mCamíCarpetaUpdate) Then
                Directory.Delete(mCamíCarpetaUpdate, True)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " zDeleteUpdate" & vbCrLf & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Runs the update of one program: user confirmation, check that the target executable exists,
    ''' clean the working folders, download, unzip into Update, back up the startup folder, copy the
    ''' new files over it, then delete the reports of modules the company lacks. The result starts
    ''' True on confirmation, and each failing step reports its code and sets False.
    ''' </summary>
    Private Function zDescarregar(ByVal xVersióInstalada As String) As Boolean

        Dim NomFitx As String
        Dim txtMissatge As String
        ' One program name maps to a different executable base name; every other program uses its
        ' own name.
        If mPrograma = "GemWin" Then
            NomFitx = "ValteRen"
        Else
            NomFitx = mPrograma
        End If

        ' The version comparison only chooses the wording. Answering Yes downloads even when the
        ' installed version is already the newest.
        If Not zVersióMésNova(mVersióDisponible, xVersióInstalada) Then
            txtMissatge = IIf(mIdioma = "CA", "Ja teniu instal·lada la versió més moderna.", "Ya tiene instalada la versió más moderna.")
        Else
            txtMissatge = IIf(mIdioma = "CA", "Hi ha disponible una versió més moderna.", "Está disponible una versión más moderna.")
        End If

        txtMissatge += vbCrLf & vbCrLf & IIf(mIdioma = "CA", "Voleu procedir a la descàrrega del " & NomFitx & "?", "Desea proceder a la descarga del " & NomFitx & "?")

        ' Declining reports DwnCancUsr, which also saves that result to the log row, and returns
        ' False without touching any files.
        If MsgBox(txtMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            zDescarregar = True
        Else
            zGestionarResultats("DwnCancUsr")
            zDescarregar = False
            Exit Function
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Nothing is downloaded unless the program's executable is in the startup folder,
            ' because the new files are copied over that folder.
            Dim NomFitxBuscat As String = Path.Combine(Application.StartupPath, NomFitx & ".exe")
            If Not File.Exists(NomFitxBuscat) Then
                zGestionarResultats("gwUbic0")
                zDescarregar = False
                Exit Function
            End If

            '-Esborrar el contingut de la carpeta DownLoad
            mCamíCarpetaDownload = Path.Combine(Application.StartupPath, "Download")
            ' Only the files of the Download folder are deleted; its Update and BackUp subfolders
            ' are left. The Update folder is emptied next, and BackUp is emptied later by zBackUp.
            If Not Directory.Exists(mCamíCarpetaDownload) Then
                Directory.CreateDirectory(mCamíCarpetaDownload)
            Else
                Dim CurDir As New DirectoryInfo(mCamíCarpetaDownload)
                For Each fil As FileInfo In CurDir.GetFiles
                    fil.Delete()
                Next
            End If

            '-Esborrar el contingut de la carpeta Update
            mCamíCarpetaUpdate = Path.Combine(mCamíCarpetaDownload, "Update")
            If Not Directory.Exists(mCamíCarpetaUpdate) Then
                Directory.CreateDirectory(mCamíCarpetaUpdate)
            Else
                Dim CurDir As New DirectoryInfo(mCamíCarpetaUpdate)
                For Each fil As FileInfo In CurDir.GetFiles
                    fil.Delete()
                Next
            End If


            mCamíCarpetaBackUp = Path.Combine(mCamíCarpetaDownload, "BackUp")
            If Not Directory.Exists(mCamíCarpetaBackUp) Then
                Directory.CreateDirectory(mCamíCarpetaBackUp)
            End If


            '-fitxer a descarregar
            mCamíArxiuDescarregar = Path.Combine(mCamíCarpetaDownload, mVerZip)
            ' A leftover ZIP with the same name is removed first, so the existence check after the
            ' download shows whether this download succeeded.
            If File.Exists(mCamíArxiuDescarregar) Then File.Delete(mCamíArxiuDescarregar)

            '-Descarrega
            lblQuePassa.Text = "Download " & vbCrLf & mVerZip
            ' The download URL is a fixed base address followed by mVerZip, and the file is saved
            ' under the same name in the Download folder.
            lblQuePassa.Refresh()
            My.Computer.Network.DownloadFile("https://updates.example/GW_Update/" & mVerZip, mCamíArxiuDescarregar, "GWUser", "<password>")

            If File.Exists(mCamíArxiuDescarregar) Then
                '-Desenzipar el fitxer de l'actualització
                lblQuePassa.Text = "Unzip " & vbCrLf & mVerZip
                lblQuePassa.Refresh()
                '-En mCamíCarpetaUpdate trobarem els fitxers desenzipats
                Descomprimir(mCamíCarpetaUpdate, mCamíArxiuDescarregar, True, False)
                ' A ZIP still present after Descomprimir is treated as an unzip failure. Otherwise
                ' the startup folder is backed up before zReplace overwrites it, so BackUp keeps
                ' the files from before the update.
                If File.Exists(mCamíArxiuDescarregar) Then
                    zGestionarResultats("UnZip0")
                    zDescarregar = False
                Else
                    '-BackUp del programa
                    If zBackUp() Then
                        '-Replace el programa Actualitzador
                        If zReplace() Then
                            '-Eliminar els fitxers temporals
                            zDeleteUpdate()
                        Else
                            zGestionarResultats("Replace0")
                            zDescarregar = False
                        End If
                    Else
                        zGestionarResultats("BackUp0")
                        zDescarregar = False
                    End If
                End If

                '-Borrar fitxers de moduls no adquirits
                Dim CurFitx As String
                ' The reports of unpurchased modules are deleted whenever the ZIP was downloaded,
                ' even when unzip, backup or replace failed. This uses the flags set by the last
                ' zCarregar.
                Dim curFit2 As String
                If mEmpCostos = False Then
                    curFit2 = "\Centres.rpt"
                    CurFitx = Application.StartupPath & curFit2
                    If File.Exists(CurFitx) Then File.Delete(CurFitx)
                End If
                If mEmpCartera = False Then
                    curFit2 = "\ccCartera.rpt"
                    CurFitx = Application.StartupPath & curFit2
                    If File.Exists(CurFitx) Then File.Delete(CurFitx)
                End If
                If mEmpAmortitzacions = False Then
                    curFit2 = "\ImmobilitzatGeneral.rpt"
                    CurFitx = Application.StartupPath & curFit2
                    If File.Exists(CurFitx) Then File.Delete(CurFitx)
                End If

            Else
                ' A missing ZIP after DownloadFile is reported as an incomplete download.
                zGestionarResultats("DwnZip0")
                zDescarregar = False
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Any exception returns False without calling zGestionarResultats, so the log row
            ' keeps its "PI" result.
            Cursor.Current = Cursors.Default
            MsgBox(Me.Name & " zDescarregar" & vbCrLf & ex.Message)
            zDescarregar = False
        End Try

    End Function
    ''' <summary>
    ''' Copies every top-level file from the Update folder into the startup folder, overwriting, and
    ''' returns True only if every copy succeeds. Files in subfolders of Update are not copied by
    ''' this loop.
    ''' </summary>
    Private Function zReplace() As Boolean
        zReplace = False
        Try
            Dim strFile As String

            For Each strFile In Directory.GetFiles(mCamíCarpetaUpdate)
                Dim camì As String = Path.Combine(Application.StartupPath, Path.GetFileName(strFile))
                File.Copy(strFile, camì, True)
                lblQuePassa.Text = "Copy " & vbCrLf & strFile & vbCrLf & "to   " & vbCrLf & mCamíCarpetaBackUp
                lblQuePassa.Refresh()
            Next
            zReplace = True
        Catch ex As Exception
            MsgBox(Me.Name & " zReplace" & vbCrLf & ex.Message)
        End Try

    End Function

#Region " CheckBox "
    ''' <summary>
    ''' The update button appears only when the entered row has a web version and the company label
    ''' shows an updatable company. Concatenating with "" turns an empty cell into "" so it counts
    ''' as having no version.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            btnActualitzar.Visible = False
            If dgv1.Rows(e.RowIndex).Cells("verversio").Value & "" <> "" Then
                If lblEmpActiu_Actualitzable.Text.StartsWith("Actuali") Then
                    btnActualitzar.Visible = True
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " dgv1_CellEnter" & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub chkSeleccio_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccio.CheckedChanged
        ' When checked, the grid is disabled and every row is selected, so the update button
        ' processes all listed programs. When unchecked, the grid is enabled with only the first
        ' row selected, and nothing is selected if the grid is empty.
        dgv1.Enabled = Not chkSeleccio.Checked
        If chkSeleccio.Checked Then
            dgv1.SelectAll()
        Else
            If dgv1.RowCount > 0 Then
                dgv1.ClearSelection()
                dgv1.Rows(0).Selected = True
            End If
        End If
    End Sub


#End Region

End Class
