' The form is the main MDI menu. On load it restores its saved bounds, reads up to five
' command-line arguments into shared pb fields, creates the shared accounting objects, settles the
' interface language and places the logo child form. Opening an accounting file, either from the
' file dialog or from a recent-list slot, follows one sequence. It refuses while more than three
' forms are open, empties LaActual and disables the menu through zActivarMenú(False), then calls
' Carregar. On success it copies the file's language, name, fiscal year and colour to the title
' and logo, and enables the menu again. zCentrarLogo re-lays the logo against the lblPunt marker
' on resize, and zConsultarVersionsDisponibles checks for newer versions at an interval kept in
' the registry.
Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    Private Sub frmValteRenMenúGeneral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            ' Hidden at startup; nothing in this file makes it visible again.
            Me.mnuCCGestióCarteraDeClients.Visible = False

            ' While this flag is True, the SizeChanged handler skips zCentrarLogo, so the resizing
            ' done below does not re-lay out the logo.
            Me.mPrimeraActivació = True
            ' The limits are the largest window size the system allows, minus 50 pixels. They are
            ' passed as the last argument of the FormSetting calls below: the full value for width
            ' and height, half of it for top and left.
            pbXmax = Windows.Forms.SystemInformation.MaxWindowTrackSize.Width - 50
            pbYmax = Windows.Forms.SystemInformation.MaxWindowTrackSize.Height - 50
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.5)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.5)
            Me.Width = FormSettingWidth(Me.Name, 1200, 500, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 700, 500, pbYmax)


            ' Cleared first so that any argument not supplied on this run stays empty.
            pbComLinArgCamí = ""
            pbComLinArgProcés = ""
            pbComLinArgOpció1 = ""
            pbComLinArgOpció2 = ""
            pbComLinArgOpció3 = ""

            Me.mComLinArgs = My.Application.CommandLineArgs

            Dim xArgIndex As Integer

            ' Arguments are mapped by position: the first to the path, the second to the process,
            ' the next three to the options, and any beyond the fifth are ignored. Each value
            ' loses every "<", ">" and double quote and is then trimmed, so the argument <ABC>  is
            ' stored as ABC.
            xArgIndex = 0
            For Each xArgValue As String In Me.mComLinArgs
                xArgIndex = xArgIndex + 1
                xArgValue = Replace(Replace(Replace(xArgValue, "<", ""), ">", ""), """", "")
                xArgValue = Trim(xArgValue)

                Select Case xArgIndex
                    Case 1
                        pbComLinArgCamí = xArgValue
                    Case 2
                        pbComLinArgProcés = xArgValue
                    Case 3
                        pbComLinArgOpció1 = xArgValue
                    Case 4
                        pbComLinArgOpció2 = xArgValue
                    Case 5
                        pbComLinArgOpció3 = xArgValue
                End Select
            Next

            ' These shared objects are created before any file is loaded, so the open handlers can
            ' call Buidar and Carregar on LaActual straight away.
            LaActual = New clsGwComptabilitat
            LaComparada = New clsGwComptabilitat
            LaTemporal = New clsGwWork
            LaAnexa = New clsGwComptabilitat
            GwMissatges = New clsGwMissatges

            pbLlicEmpresa = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
            pbLlicUsuari = Environment.UserName

            ' When no initial language is stored, the language dialog is shown with Tag "CA". The
            ' setting is then read again, so pbIdiomaInicial changes only if the dialog saved a
            ' value.
            pbIdiomaInicial = GetSetting(Application.ProductName, "Settings", "IdiomaInicial", "")

            If pbIdiomaInicial = "" Then
                Dim xForm As New frmIdiomaInicial
                xForm.Tag = "CA"

                xForm.ShowDialog()
                pbIdiomaInicial = GetSetting(Application.ProductName, "Settings", "IdiomaInicial", "")
            End If

            pbIdiomaActual = pbIdiomaInicial
            Me.ToolStripIdioma.Text = pbIdiomaActual

            Me.Text = Application.ProductName & " -  Menú Principal    -    ver. " & VersióFormat(Application.ProductVersion)
            ' The formatted version is stored under ExeVersió so later version checks can compare
            ' against it.
            SaveSetting(Application.ProductName, "Settings", "ExeVersió", VersióFormat(Application.ProductVersion))

            pbfrmlogo.MdiParent = Me
            pbfrmlogo.Top = 0
            pbfrmlogo.Left = 0

            pbWinIdent = System.Security.Principal.WindowsIdentity.GetCurrent
            ' Keeps the text after the first backslash of the account name; with no backslash,
            ' IndexOf returns -1 and the whole name is kept.
            pbUsuariWindows = pbWinIdent.Name.Substring(pbWinIdent.Name.IndexOf("\") + 1)
            pbfrmlogo.lblVersió.Text = " ver. " & VersióFormat(Application.ProductVersion)
            pbfrmlogo.lblEmpresaUsuari.Text = pbLlicEmpresa & "/" & pbLlicUsuari
            pbfrmlogo.lblEmpresaNom.Text = ""
            ' Replaces the title built above with the form's Tag; the open handlers later append
            ' the accounting name to this same Tag.
            Me.Text = CStr(Me.Tag)
            pbfrmlogo.lblExercici.Text = ""

            pbClsRecentsMenú = New clsRecentsMenú

            PbUsuariGemWin = GetSetting(Application.ProductName, "Settings", "UsuariGemWin", "")
            PbCodiEmpresa = GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")

            ' The VAT keys and lease situations are loaded once into GwMissatges at startup.
            GwMissatges.LlegirClavesIVA()
            GwMissatges.LlegirArrendSituacions()

            ' The picture's Tag is the translation key, and the Catalan text is the fallback.
            Me.ToolTip1.SetToolTip(Me.pictCandau, Trad(pictCandau.Tag, "Només podeu accedir a aquesta comptabilitat en mode consulta."))

            Me.Visible = True

        Catch ex As Exception
            ' Any failure while loading is reported with the form and method name, and the main
            ' form is then closed.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
            Me.Close()
        End Try
    End Sub

    Private Sub frmValteRenMenúGeneral_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Not mPrimeraActivació Then
            zCentrarLogo()
        End If

    End Sub

    Private Sub mnuObrirComptabilitat_Click(sender As Object, e As EventArgs) Handles mnuObrirComptabilitat.Click
        Dim xFiGfCamí As String = ""
        Try
            ' With more than three forms open, the user is told to close them first; each open
            ' form is restored if minimized and focused, and nothing is loaded.
            If Application.OpenForms.Count > 3 Then
                If Application.OpenForms.Count > 3 Then
                    MsgBox(Trad(1085.002, "Tanqueu primer totes les finestres obertes:"))
                    For Each xFilObert As Form In Application.OpenForms
                        If xFilObert.WindowState = FormWindowState.Minimized Then
                            xFilObert.WindowState = FormWindowState.Normal
                        End If

                        xFilObert.Focus()
                    Next
                    Exit Sub
                End If
            End If

            ' The dialog starts from the current accounting's path and folder and filters .mdb
            ' files first.
            With OpenFileDialog1
                .FileName = LaActual.Camí
                .DefaultExt = "mdb"
                .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' LaActual is emptied and the menu disabled before loading, so if Carregar
                    ' returns False the menu stays disabled.
                    LaActual.Buidar()
                    zActivarMenú(False)
                    xFiGfCamí = .FileName

                    If LaActual.Carregar(xFiGfCamí, False, False, True, "") Then
                        ' On success, the loaded file's language becomes the current language.
                        pbIdiomaActual = LaActual.Idioma
                        Me.ToolStripIdioma.Text = LaActual.Idioma
                        zActivarMenú(True)

                        pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                        Text = Me.Tag & Space(20) & LaActual.Nom
                        pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                        ' The fiscal year label shows AnyInici alone when the year starts in
                        ' January; for any other start month it becomes a range, so AnyInici N
                        ' gives "N - N+1".
                        pbfrmlogo.lblExercici.Text = Trad(19, "Exercici") & ": " & LaActual.AnyInici
                        If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text &
                            " - " & LaActual.AnyInici + 1

                        ' The file moves to the top of the recent list only when its OpcióRecents
                        ' setting is on.
                        If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(xFiGfCamí)

                        ' ColorFons is read as a Win32 colour integer and converted to a .NET
                        ' Color for the logo background.
                        pbfrmlogo.BackColor = Drawing.ColorTranslator.FromWin32(CInt(LaActual.ColorFons))

                        ' When a client-portfolio situation is set, transferring the portfolio to
                        ' another year is disabled.
                        If LaActual.CarCliSituació <> "" Then 'cartera de clients activada
                            mnuCCTraspassarCarteraExercici.Enabled = False
                        Else
                            mnuCCTraspassarCarteraExercici.Enabled = True
                        End If

                    End If

                End If
            End With



        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try


    End Sub

    Private Sub mnuObrir1_Click(sender As Object, e As EventArgs) Handles mnuObrir1.Click
        ' The ten recent-file items map to zero-based slots 0 to 9 of the recent list.
        zObrirRecent(0)
    End Sub

    Private Sub mnuObrir2_Click(sender As Object, e As EventArgs) Handles mnuObrir2.Click
        zObrirRecent(1)
    End Sub

    Private Sub mnuObrir3_Click(sender As Object, e As EventArgs) Handles mnuObrir3.Click
        zObrirRecent(2)
    End Sub

    Private Sub mnuObrir4_Click(sender As Object, e As EventArgs) Handles mnuObrir4.Click
        zObrirRecent(3)
    End Sub

    Private Sub mnuObrir5_Click(sender As Object, e As EventArgs) Handles mnuObrir5.Click
        zObrirRecent(4)
    End Sub

    Private Sub mnuObrir6_Click(sender As Object, e As EventArgs) Handles mnuObrir6.Click
        zObrirRecent(5)
    End Sub

    Private Sub mnuObrir7_Click(sender As Object, e As EventArgs) Handles mnuObrir7.Click
        zObrirRecent(6)
    End Sub

    Private Sub mnuObrir8_Click(sender As Object, e As EventArgs) Handles mnuObrir8.Click
        zObrirRecent(7)
    End Sub

    Private Sub mnuObrir9_Click(sender As Object, e As EventArgs) Handles mnuObrir9.Click
        zObrirRecent(8)
    End Sub

    Private Sub mnuObrir10_Click(sender As Object, e As EventArgs) Handles mnuObrir10.Click
        zObrirRecent(9)
    End Sub

    Private Sub mnuEditarLlistaRecents_Click(sender As Object, e As EventArgs) Handles mnuEditarLlistaRecents.Click
        frmRecents.ShowDialog()
    End Sub

    Private Sub mnuTancarComptabilitat_Click(sender As Object, e As EventArgs) Handles mnuTancarComptabilitat.Click
        Try
            ' zAvísFormularisOberts returning False lets the close go ahead: the accounting is
            ' emptied, the menu disabled and the title and logo labels reset.
            If Not zAvísFormularisOberts(True, "") Then
                LaActual.Buidar()

                zActivarMenú(False)
                pbfrmlogo.lblEmpresaNom.Text = ""
                Me.Text = CStr(Me.Tag)
                pbfrmlogo.lblExercici.Text = ""
            Else
                'no ha tancat correctament
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Public Sub zCentrarLogo()
        Try
            With pbfrmlogo
                .Top = 1
                .Height = Me.lblPunt.Top - Me.MenuStrip1.Height - Me.ToolStrip1.Height + Me.lblPunt.Height - 7
                .Left = 1
                .Width = Me.lblPunt.Left + Me.lblPunt.Width - 7

                Dim xImgHei As Long = .pictLogo.Image.Height
                Dim xImgWid As Long = .pictLogo.Image.Width

                ' The picture is positioned first because every label's Top is computed from the
                ' picture's Top and Height.
                .pictLogo.Left = CInt((.Width - .pictLogo.Width) / 2)
                .pictLogo.Top = CInt((.Height - .pictLogo.Height) / 2)

                .lblEmpresaNom.Left = CInt((.Width - .lblEmpresaNom.Width) / 2)
                .lblEmpresaNom.Top = .pictLogo.Top - (.lblEmpresaNom.Height * 2)

                .lblExercici.Left = CInt((.Width - .lblExercici.Width) / 2)
                .lblExercici.Top = CInt(.pictLogo.Top - (.lblExercici.Height * 1.5))

                .lblVersió.Left = CInt((.Width - .lblVersió.Width) / 2)
                .lblVersió.Top = CInt(.pictLogo.Top + (.pictLogo.Height * 0.8))

                .lblEmpresaUsuari.Left = CInt((.Width - .lblEmpresaUsuari.Width) / 2)
                .lblEmpresaUsuari.Top = .pictLogo.Top + .pictLogo.Height + .lblEmpresaUsuari.Height

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' xQuina is a zero-based slot; an empty slot does nothing.
    ''' </summary>
    Public Sub zObrirRecent(ByVal xQuina As Byte)
        Dim xFiGfCamí As String = ""
        Try
            If pbClsRecentsMenú.Recents(xQuina) <> "" Then
                ' For a file that no longer exists, the user may remove it; the list is then saved
                ' and the menu rebuilt. Either way, nothing is opened.
                If Not IO.File.Exists(pbClsRecentsMenú.Recents(xQuina)) Then
                    xFiGfCamí = Trad(1002.011, "Aquest arxiu ja no existeix. Voleu eliminar-lo de la llista de recents ?")
                    If MsgBox(xFiGfCamí, CType(vbExclamation + vbYesNo, MsgBoxStyle)) = vbYes Then
                        pbClsRecentsMenú.Eliminar(xQuina)
                        pbClsRecentsMenú.Desar()
                        pbClsRecentsMenú.Mostrar()
                    End If

                    Exit Sub
                End If

                If Application.OpenForms.Count > 3 Then
                    If Application.OpenForms.Count > 3 Then
                        MsgBox(Trad(1085.002, "Tanqueu primer totes les finestres obertes:"))
                        For Each xFilObert As Form In Application.OpenForms
                            If xFilObert.WindowState = FormWindowState.Minimized Then
                                xFilObert.WindowState = FormWindowState.Normal
                            End If

                            xFilObert.Focus()
                        Next
                        Exit Sub
                    End If
                End If

                ' Unlike the file-dialog path, the title and logo labels are reset before loading,
                ' so a failed load leaves no trace of the previous accounting.
                LaActual.Buidar()
                zActivarMenú(False)
                pbfrmlogo.lblEmpresaNom.Text = ""
                Me.Text = CStr(Me.Tag)
                pbfrmlogo.lblExercici.Text = ""

                If LaActual.Carregar(pbClsRecentsMenú.Recents(xQuina), False, False, True, "") Then
                    pbIdiomaActual = LaActual.Idioma
                    Me.ToolStripIdioma.Text = LaActual.Idioma
                    zActivarMenú(True)

                    pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                    Me.Text = Me.Tag & Space(20) & LaActual.Nom
                    pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                    pbfrmlogo.lblExercici.Text = Trad(19, "Exercici") & ": " & LaActual.AnyInici
                    If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text &
                        " - " & LaActual.AnyInici + 1

                    If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(pbClsRecentsMenú.Recents(xQuina))

                    pbfrmlogo.BackColor = Drawing.ColorTranslator.FromWin32(CInt(LaActual.ColorFons))

                    If LaActual.CarCliSituació <> "" Then 'cartera de clients activada
                        Me.mnuCCTraspassarCarteraExercici.Enabled = False
                    Else
                        Me.mnuCCTraspassarCarteraExercici.Enabled = True
                    End If

                Else
                    ' On a failed load, the language returns to the initial one and the name shows
                    ' "-" with an empty year.
                    pbIdiomaActual = pbIdiomaInicial
                    Me.ToolStripIdioma.Text = pbIdiomaInicial
                    zActivarMenú(False)
                    pbfrmlogo.lblEmpresaNom.Text = "-"
                    Me.Text = Me.Tag & Space(20) & "-"
                    pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, "")
                    pbfrmlogo.lblExercici.Text = Trad(19, "Exercici") & ": " & ""
                End If

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the update check only when the interval since the last check has passed, and records
    ''' each check both in the registry and through MySqlGuardarDataConsultaActualitzacions.
    ''' </summary>
    Public Sub zConsultarVersionsDisponibles()
        Dim xData As Date
        Dim xDies
        Dim xMsg As String = ""
        Dim xVers As String
        Try
            ' The interval in days comes from the registry: blank gives 15, otherwise Val is
            ' clamped to 0..999. For example, "2000" becomes 999, and both "-5" and "abc" become
            ' 0. The result is written back so the key always exists.
            xDies = Trim(GetSetting(Application.ProductName, "Settings", "ConsultarActualitzacionsDies", "") & "")
            If xDies = "" Then
                xDies = 15
            Else
                xDies = Math.Min(999, Math.Max(0, Val(xDies)))
            End If
            SaveSetting(Application.ProductName, "Settings", "ConsultarActualitzacionsDies", xDies)

            ' A missing or unreadable last-check date defaults to xDies+1 days ago, which makes
            ' the check due now.
            If IsDate(GetSetting(Application.ProductName, "Settings", "ConsultaActualitzacióÚltima", "")) Then
                xData = CDate(GetSetting(Application.ProductName, "Settings", "ConsultaActualitzacióÚltima", ""))
            Else
                xData = Today.AddDays(-(xDies + 1))
            End If

            ' With an interval of 0, only the date is recorded, locally and remotely; no version
            ' is queried or announced.
            If (Today > xData.AddDays(xDies)) And (xDies = 0) Then
                SaveSetting(Application.ProductName,
                            "Settings",
                            "ConsultaActualitzacióÚltima",
                            Today & "")
                MySqlGuardarDataConsultaActualitzacions()
            End If

            ' With a positive interval, the check is due once today is at least xDies days after
            ' the last one; a last check on day D with 15 days is due from D+15. It runs only
            ' while the update menu item is enabled.
            If (Today >= xData.AddDays(xDies)) And (xDies > 0) Then

                If mnuUtilitatsCercarActualitzacions.Enabled Then
                    ' The date is saved before the query, so a failing query is not retried until
                    ' the next interval.
                    SaveSetting(Application.ProductName,
                            "Settings",
                            "ConsultaActualitzacióÚltima",
                            Today & "")
                    xVers = MySqlConsultarVersióDisponible()
                    MySqlGuardarDataConsultaActualitzacions()

                    Dim xVersApp As String = GetSetting("ValteRen", "Settings", "ExeVersió", "")
                    ' The versions are compared as text, character by character, so "newer" holds
                    ' only when both strings come from the same fixed-width VersióFormat layout.
                    ' This reads the "ValteRen" key, while Load saves ExeVersió under
                    ' Application.ProductName.
                    If xVers > xVersApp Then
                        xMsg = Trad(1085.021, "Hi ha disponible la versió #. Podeu actualitzar-vos a:") & fCR(2) &
                               Trad(1085.022, "Menú General  /  Utilitats  /  Cercar actualitzacions del programa.")
                        ' The "#" placeholder in the translated message is replaced by the
                        ' available version.
                        xMsg = Replace(xMsg, "#", xVers)
                        MsgBox(xMsg, vbInformation)
                    End If

                End If

            End If

        Catch ex As Exception
            ' Errors here are only shown; the form stays open.
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub mnuUtilsActualImportExtracteBancariExcel_Click(sender As Object, e As EventArgs) Handles mnuUtilsActualImportExtracteBancariExcel.Click
        frmImportarExtracteBanc.ShowDialog()
    End Sub

    Private Sub mnuArxiusPlaDeComptes_Click(sender As Object, e As EventArgs) Handles mnuArxiusPlaDeComptes.Click
        zPlaDeComptes()
    End Sub

    Private Sub mnuArxiusAssentaments_Click(sender As Object, e As EventArgs) Handles mnuArxiusAssentaments.Click
        zAssentaments()
    End Sub

    Private Sub mnuFtpPujarActual_Click(sender As Object, e As EventArgs) Handles mnuFtpPujarActual.Click
        frmFtpPujarComptabilitat.ShowDialog()
    End Sub

    Private Sub mnuArxiusIvaRep_Click(sender As Object, e As EventArgs) Handles mnuArxiusIvaRep.Click
        ' Each maintenance form is created new, shown modally and disposed once closed.
        Dim xForm As New frmIvaRep
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusIvaSup_Click(sender As Object, e As EventArgs) Handles mnuArxiusIvaSup.Click
        Dim xForm As New frmIvaSup
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusIvaHabituals_Click(sender As Object, e As EventArgs) Handles mnuArxiusIvaHabituals.Click
        Dim xForm As New frmIvaTipusHabituals
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusRetenIRPF_Click(sender As Object, e As EventArgs) Handles mnuArxiusRetenIRPF.Click
        Dim xForm As New frmRetencionsIRPF
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusDonacions_Click(sender As Object, e As EventArgs) Handles mnuArxiusDonacions.Click
        Dim xForm As New frmDonacions
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusVencimCobr_Click(sender As Object, e As EventArgs) Handles mnuArxiusVencimCobr.Click
        Dim xForm As New frmVencimCobr
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusVencimPagaManteniment_Click(sender As Object, e As EventArgs) Handles mnuArxiusVencimPagaManteniment.Click
        Dim xForm As New frmVencimPaga
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusVencimPagaTransferencies_Click(sender As Object, e As EventArgs) Handles mnuArxiusVencimPagaTransferencies.Click
        Dim xForm As New frmTransferenciesBancaries
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusComptesBancaris_Click(sender As Object, e As EventArgs) Handles mnuArxiusComptesBancaris.Click
        Dim xForm As New frmBancs
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuArxiusDadesFiscals_Click(sender As Object, e As EventArgs) Handles mnuArxiusDadesFiscals.Click
        Dim xForm As New frmDadesFiscals
        xForm.ShowDialog()
        xForm.Dispose()
    End Sub

    Private Sub mnuLlistatsPlaDeComptes_Click(sender As Object, e As EventArgs) Handles mnuLlistatsPlaDeComptes.Click
        Try


            ' The Checked mark records that the list is already shown as an MDI child, so a second
            ' click only focuses it instead of showing it again.
            If mnuLlistatsPlaDeComptes.Checked Then
                frmComptesLlistat.Focus()
            Else
                frmComptesLlistat.MdiParent = Me
                frmComptesLlistat.Show()
                mnuLlistatsPlaDeComptes.Checked = True
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
