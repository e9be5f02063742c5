''' <summary>
''' Acts as the startup form: on load it checks for a required component through a WMI registry
''' query and shows the general menu modally only when that check passes, closing itself once the
''' menu has closed. The menu is kept in the shared pbfrmMenúGeneral, so other forms can position
''' themselves from it. The check helper treats any exception from the query as the component being
''' absent, shows a notice dialog set up for that component, and reports the result as a Boolean.
''' </summary>
Public Class frmValteRenStarter

    Private Sub frmValteRenStarter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim xOk As Boolean = False

        Try

            '   Engega el menú general de l'aplicació, i no continua la seva execució fins que no el tanquin
            If RegistreComponents2("MySQL") = False Then
                ' The shared flag is raised before Application.Exit, so it is already set while
                ' the forms are closing.
                pbTancarSenseCondicions = True
                Application.Exit()
            Else

                pbfrmMenúGeneral = New ValteRen.frmValteRenMenúGeneral()

                ' ShowDialog blocks until the menu closes, and only then does the Me.Close below
                ' run.
                pbfrmMenúGeneral.ShowDialog()

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

        Me.Close()

    End Sub


    Function RegistreComponents2(ByVal xClau As String) As Boolean

        Dim xOk As Boolean = True
        pbTriatBoolean = False

        Try

            Dim Computer = "."
            Dim ProductID As Object = -2147483646
            Dim KeyAddr = ""

            ' A name that matches no case leaves KeyAddr empty, so the query then runs against
            ' that empty path.
            Select Case xClau
                Case "MySQL"
                    KeyAddr = "SOFTWARE\Classes\Installer\Products\72F210CFCAD5F1141A102B297D61D88A"
                Case "Framework"
                    KeyAddr = "SOFTWARE\Classes\Installer\Products\7FA53761D8D11863495A5C876AE18C23"
                Case "Crystal"
                    KeyAddr = "SOFTWARE\Classes\Installer\Products\98445B920604CDA4EB6A327CD2686482"
            End Select

            Dim DisplayName = ""
            Dim Publisher = ""
            Dim URLUpdateInfo = ""
            Dim HelpLink = ""
            Dim ProductVersion = ""
            Dim Key() = Nothing
            Dim SubKey() = Nothing
            Dim wmi

            wmi = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & Computer & "\root\default:StdRegProv")
            Dim SubKeys() = Nothing
            ' Only an exception from GetObject or EnumKey makes the result False; the returned
            ' SubKeys are never examined, so any call that completes counts as success.
            wmi.EnumKey(ProductID, KeyAddr, SubKeys)

        Catch ex As Exception

            xOk = False

            Dim yfrmActualitzacioVersio As New frmGWnetUpdComprova()

            ' Each component gets its own message texts and a distinct mOpcioLink value (0, 1 or
            ' 2) on the notice form.
            Select Case xClau
                Case "MySQL"
                    yfrmActualitzacioVersio.Label1.Text = "Falta el connector MySql"
                    yfrmActualitzacioVersio.Label2.Text = "Verifica que:"
                    yfrmActualitzacioVersio.Label4.Text = "- Tengas el conector instalado, descarga"
                    yfrmActualitzacioVersio.mOpcioLink = 0

                Case "Crystal"
                    yfrmActualitzacioVersio.Label1.Text = "Falta el SAP Crystal Reports Runtime"
                    yfrmActualitzacioVersio.Label2.Text = "Verifica que:"
                    yfrmActualitzacioVersio.Label4.Text = "- Tengas el runtime Crystal instalado, descarga "
                    yfrmActualitzacioVersio.mOpcioLink = 1
                Case "Framework"
                    yfrmActualitzacioVersio.Label1.Text = "Falta el Framework 4.8"
                    yfrmActualitzacioVersio.Label2.Text = "Verifica que:"
                    yfrmActualitzacioVersio.Label4.Text = "- Tengas el Framework 4.8 instalado, descarga"
                    yfrmActualitzacioVersio.mOpcioLink = 2

            End Select

            yfrmActualitzacioVersio.mTraduir = False

            yfrmActualitzacioVersio.Label3.Visible = False
            yfrmActualitzacioVersio.Label5.Visible = False

            yfrmActualitzacioVersio.ShowDialog()

            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            yfrmActualitzacioVersio.Dispose()

        End Try

        Return xOk

    End Function


End Class
