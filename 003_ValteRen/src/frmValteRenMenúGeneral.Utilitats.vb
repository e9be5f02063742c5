' Runs the main form's menu bar and the menu actions that open other windows. zActivarMenú enables
' or disables the menus and toolbar, re-translates every item's text, and shows or hides optional
' items from the LaActual flags. The two consolidation handlers copy what they need from LaActual,
' empty it, run frmConsolidacio modally, then reload a file into LaActual and refresh the title,
' labels and menus. The update-search handler checks licence and registry data, puts the newest
' updater executable in place, then closes this form and starts the updater. Most other handlers
' open one dialog modally and dispose it once it closes.
Imports System.IO

Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also called with True after a file is loaded and with False after LaActual is emptied. The
    ''' back colour is reset on every call, so callers that want the file's own colour must set it
    ''' afterwards.
    ''' </summary>
    Sub zActivarMenú(xActivar As Boolean) ' xActivar = True activa, = False desactiva
        Try
            pbfrmlogo.BackColor = Color.AliceBlue
            mnuArxius.Enabled = xActivar
            mnuLlistatsIResums.Enabled = xActivar
            mnuFinal.Enabled = xActivar
            mnuAmortitzacions.Enabled = xActivar
            mnuUtilitatsActual.Enabled = xActivar
            mnuTancarComptabilitat.Enabled = xActivar
            mnuCCGestióCarteraDeClients.Enabled = xActivar
            ToolStrip1.Enabled = xActivar

            ' Walks up to four levels of menu nesting. Each item's Tag and current Text go to
            ' Trad, and the result replaces the Text, so items without a Tag keep their text.
            For Each mcItem As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mcItem.Tag) Then mcItem.Text = Trad(mcItem.Tag, mcItem.Text, True)
                If mcItem.HasDropDownItems Then
                    ' Inner items are typed as Object and use late binding, because DropDownItems
                    ' can hold separators as well as menu items.
                    For Each mcSubitem As Object In mcItem.DropDownItems
                        If Not IsNothing(mcSubitem.Tag) Then mcSubitem.Text = Trad(mcSubitem.Tag, mcSubitem.Text, True)
                        ' A name that starts with the 18 characters "ToolStripSeparator" marks a
                        ' separator, which has no submenu to walk.
                        If Strings.Left(mcSubitem.Name, 18) <> "ToolStripSeparator" Then
                            If mcSubitem.HasDropDownItems Then
                                For Each mcSubSubitem As Object In mcSubitem.DropDownItems
                                    If Not IsNothing(mcSubSubitem.Tag) Then mcSubSubitem.Text = Trad(mcSubSubitem.Tag, mcSubSubitem.Text, True)
                                    If Strings.Left(mcSubSubitem.Name, 18) <> "ToolStripSeparator" Then
                                        If mcSubSubitem.HasDropDownItems Then
                                            For Each mcSSSubitem As ToolStripMenuItem In mcSubSubitem.DropDownItems
                                                If Not IsNothing(mcSSSubitem.Tag) Then mcSSSubitem.Text = Trad(mcSSSubitem.Tag, mcSSSubitem.Text, True)
                                            Next
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            For Each mcItem As ToolStripItem In ToolStrip1.Items
                If Not IsNothing(mcItem.Tag) Then mcItem.Text = Trad(mcItem.Tag, mcItem.Text, True)
            Next

            ' The padlock is hidden first, so that when the menus are disabled it stays hidden.
            ' When they are enabled, it is shown again only in read-only mode.
            pictCandau.Visible = False
            ' The option-dependent settings apply only when activating. They override the blanket
            ' Enabled values set above, for example for mnuAmortitzacions and
            ' mnuCCGestióCarteraDeClients.
            If xActivar Then
                mnuCCGestióCarteraDeClients.Visible = LaActual.OpcióCarCli
                mnuLlistatsCarteraClients.Visible = LaActual.OpcióCarCli
                mnuLlistatsVencimCobr.Visible = Not LaActual.OpcióCarCli
                mnuLlistatsVencimCobr.Enabled = LaActual.OpcióVencimCobr
                mnuLlistatsVencimPaga.Enabled = LaActual.OpcióVencimPaga
                mnuArxiusVencimCobr.Enabled = LaActual.OpcióVencimCobr
                mnuArxiusVencimPaga.Enabled = LaActual.OpcióVencimPaga
                mnuArxiusIva.Enabled = LaActual.OpcióIva
                mnuArxiusDonacions.Enabled = LaActual.OpcióDona182
                mnuArxiusRetenIRPF.Enabled = LaActual.OpcióIrpf
                mnuLlistatsIvaRep.Enabled = LaActual.OpcióIva
                mnuLlistatsIvaSup.Enabled = LaActual.OpcióIva
                mnuLlistatsCostos.Enabled = LaActual.OpcióCostos
                mnuArxiusCentresDeCost.Enabled = LaActual.OpcióCostos
                TS1btnCentresdeCost.Visible = LaActual.OpcióCostos
                ' Fixed assets needs both the option and the report file in the startup folder. If
                ' either is missing, the menu stays disabled.
                mnuAmortitzacions.Enabled = LaActual.OpcióAmort And File.Exists(Path.Combine(Application.StartupPath, "ImmobilitzatGeneral.rpt"))

                If LaActual.OpcióCarCli Then
                    mnuCCGestióCarteraDeClients.Enabled = File.Exists(Path.Combine(Application.StartupPath, "ccCartera.rpt"))
                    ' The inherit item is shown only when the second element of the array returned
                    ' by VencimCobrMinMaxId is not zero.
                    mnuCCHeretarVencimCobr.Visible = LaActual.VencimCobrMinMaxId()(1) <> 0
                End If

                ' A full copy can be made only when a file path is loaded. An empty Camí disables
                ' it.
                If LaActual.Camí <> "" Then
                    mnuUtilsCrearComptabilitatPlena.Enabled = True
                Else
                    mnuUtilsCrearComptabilitatPlena.Enabled = False
                End If

                mnuUtilsActualActualitzarConsolidacio.Visible = LaActual.Consolidació And LaActual.Consolidades.Count > 0 And Not LaActual.ModeNomésConsulta

                pictCandau.Visible = LaActual.ModeNomésConsulta
            End If

            MenuStrip1.Refresh()
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The Checked state of the menu item records whether the entries window is already open. When
    ''' checked, the existing instance is focused instead of a second one being shown.
    ''' </summary>
    Private Sub zAssentaments()
        Try
            If mnuArxiusAssentaments.Checked Then
                frmAssentaments.Focus()
            Else
                ' The form's default instance is shown as an MDI child of this form.
                frmAssentaments.MdiParent = Me
                frmAssentaments.Show()
                mnuArxiusAssentaments.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same Checked/focus pattern as zAssentaments, for the single-account extract
    ''' window.
    ''' </summary>
    Private Sub zExtracteIndividual()
        If mnuLlistatsExtractesDeCompteExtracteIndividual.Checked Then
            frmExtracteFitxa.Focus()
        Else
            frmExtracteFitxa.MdiParent = Me
            frmExtracteFitxa.Show()
            mnuLlistatsExtractesDeCompteExtracteIndividual.Checked = True
        End If
    End Sub

    Private Sub mnuUtilsActualActualitzarConsolidacio_Click(sender As Object, e As EventArgs) Handles mnuUtilsActualActualitzarConsolidacio.Click
        Try
            ' With more than three open forms, the user is told to close them. Each form is
            ' restored from minimised and focused so it can be found, and nothing else is done.
            If Application.OpenForms.Count > 3 Then 'tanquem primer
                MsgBox(Trad(1085.002, "Tanqueu primer totes les finestres obertes:", False))
                For Each f As Form In Application.OpenForms
                    If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
                    f.Focus()
                Next
                Exit Sub
            End If
            Dim xNovaConsoli As New frmConsolidacio
            With xNovaConsoli
                .mActualitzar = True
                ' Name, file name, folder and member list are copied before Buidar runs, because
                ' Buidar empties LaActual and the values would be lost.
                .mNom = LaActual.Nom
                .mNomArxiu = LaActual.NomArxiu
                .mCarpetaUbicació = LaActual.CarpetaUbicació

                For Each str As String In LaActual.Consolidades
                    .mConsolidades.Add(str)
                Next

                LaActual.Buidar()

                ' While the modal dialog runs, the menus are disabled and the company and year
                ' labels are blanked to match the emptied LaActual.
                zActivarMenú(False)
                pbfrmlogo.lblEmpresaNom.Text = ""
                Text = Tag
                pbfrmlogo.lblExercici.Text = ""

                .ShowDialog()
                .Dispose()

                ' Buidar empties Camí; the dialog's FormClosing puts the consolidation's file back
                ' in it, so this reloads the consolidation.
                LaActual.Carregar(LaActual.Camí, False, False, True, "")
                pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                Text = Tag & Space(20) & LaActual.Nom
                pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                ' The year label shows the start year. When the year does not start in January it
                ' shows a range; for example, AnyInici 2023 with MesInici 7 gives "Exercici: 2023
                ' - 2024".
                pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
                If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text & " - " & LaActual.AnyInici + 1

                zActivarMenú(True)
            End With

        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuUtilsConsolidarComptabilitats_Click(sender As Object, e As EventArgs) Handles mnuUtilsConsolidarComptabilitats.Click
        Try
            Dim xNovaConsoli As New frmConsolidacio
            With xNovaConsoli
                .mActualitzar = False
                ' Opens the dialog in create mode, with a default bilingual name passed through
                ' Trad, a fixed file name, and the current file's folder or the startup folder
                ' when no folder is set.
                .mNom = Trad("Consolidació comptabilitats{ES}Consolidación contabilidades", "", False)
                .mNomArxiu = "Consolid.mdb"
                If LaActual.CarpetaUbicació <> "" Then
                    .mCarpetaUbicació = LaActual.CarpetaUbicació
                Else
                    .mCarpetaUbicació = Application.StartupPath
                End If
                .ShowDialog()
                .Dispose()

                ' Camí is saved before Buidar empties it. Whatever path LaActual holds after the
                ' dialog is reloaded below.
                Dim xCarregarCam As String = LaActual.Camí
                LaActual.Buidar()

                zActivarMenú(False)
                pbfrmlogo.lblEmpresaNom.Text = ""
                Text = Tag
                pbfrmlogo.lblExercici.Text = ""

                ' Success and failure both leave the title, labels, language and menus consistent.
                ' On failure, the initial language is restored and "-" is shown as the company.
                If LaActual.Carregar(xCarregarCam, False, False, True, "") Then
                    pbIdiomaActual = LaActual.Idioma
                    ToolStripIdioma.Text = LaActual.Idioma
                    zActivarMenú(True)
                    pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                    Text = Tag & Space(20) & LaActual.Nom
                    pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                    pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
                    If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text & " - " & LaActual.AnyInici + 1
                    ' When the recent-files option is on, the path is recorded at the top of the
                    ' recent-files menu.
                    If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(LaActual.Camí)

                    ' Set after zActivarMenú(True), which resets the back colour, so the file's
                    ' stored colour is the one left showing.
                    pbfrmlogo.BackColor = ColorTranslator.FromWin32(CInt(LaActual.ColorFons))
                Else
                    pbIdiomaActual = pbIdiomaInicial
                    ToolStripIdioma.Text = pbIdiomaInicial
                    zActivarMenú(False)
                    pbfrmlogo.lblEmpresaNom.Text = "-"
                    Text = Tag & Space(20) & "-"
                    pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, "")
                    pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & ""

                End If
            End With
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Each of these handlers shows its dialog modally and disposes it as soon as ShowDialog
    ''' returns.
    ''' </summary>
    Private Sub mnuArxiusDivises_Click(sender As Object, e As EventArgs) Handles mnuArxiusDivises.Click
        Dim xFormució As New frmDivises
        xFormució.ShowDialog()
        xFormució.Dispose()
    End Sub

    Private Sub mnuUtilsCrearComptabilitatBuida_Click(sender As Object, e As EventArgs) Handles mnuUtilsCrearComptabilitatBuida.Click
        Dim xFormució As New frmComptabilitatCrearBuida
        xFormució.ShowDialog()
        xFormució.Dispose()
    End Sub

    Private Sub mnuUtilsCrearComptabilitatPlena_Click(sender As Object, e As EventArgs) Handles mnuUtilsCrearComptabilitatPlena.Click
        Dim xFormulari2 As New frmComptabilitatCrearPlena
        xFormulari2.ShowDialog()
        xFormulari2.Dispose()
    End Sub

    Private Sub mnuArxiusAssentamentsPredefinits_Click(sender As Object, e As EventArgs) Handles mnuArxiusAssentamentsPredefinits.Click
        Dim xFormulari2 As New frmAssentamentsPredefTria
        xFormulari2.ShowDialog()
        xFormulari2.Dispose()
    End Sub

    Private Sub MnuUtilsActualCompactarBD_Click(sender As Object, e As EventArgs) Handles mnuUtilsActualCompactarBD.Click
        ' When zAvísFormularisOberts returns True, compaction is abandoned.
        If zAvísFormularisOberts(True, "") Then
            Exit Sub
        End If
        ' The current database password is passed as both arguments.
        LaActual.Compactar(LaActual.PasswordMDB, LaActual.PasswordMDB, True)
    End Sub

    Private Sub MnuActualitzarMdb_Click(sender As Object, e As EventArgs) Handles mnuActualitzarMdb.Click
        Dim xResposta As String = ""
        If zAvísFormularisOberts(True, "") Then
            Exit Sub
        End If
        ' The prompt shows the file path, the database's version and the program's version, then
        ' asks whether to upgrade.
        xResposta = LaActual.Camí & " : " & fCR(1) & LaActual.VersióMDB & fCR(2) & "( Actual : " & pbDadVersió & " )" & fCR(2) & Trad(9020.003, "Voleu actualitzar-ne la versió ?", False)
        If MsgBox(xResposta, vbYesNo + vbQuestion) = vbYes Then
            LaActual.ActualitzarVersioGWmod()
        End If
    End Sub

    Private Sub mnuUtilitatsCercarActualitzacions_Click(sender As Object, e As EventArgs) Handles mnuUtilitatsCercarActualitzacions.Click
        Try
            Dim xMissatge As String
            xMissatge = Trad(1085.013, "Reviseu la situació del vostre registre a:", False) & fCR(1) & Trad(1085.014, "Menú general / Utilitats / Registrar el producte.", False)
            ' A licence reading of 0 is reported as an unregistered product, and nothing is
            ' checked or launched.
            If LlegirLlicencia() = 0 Then
                xMissatge = Trad(1085.011, "El producte encara no està registrat.", False) & fCR(2) & xMissatge
                MsgBox(xMissatge, vbExclamation)
                Exit Sub
            End If

            ' Both the company code and the user name must be stored in the registry under
            ' Settings. If either is empty, the search stops.
            If GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "") = "" Or GetSetting(Application.ProductName, "Settings", "UsuariGemwin", "") = "" Then
                xMissatge = Trad(1085.012, "Les vostres dades d'usuari per a actualitzacions són incompletes.", False) & fCR(2) & xMissatge
                MsgBox(xMissatge, vbExclamation)
                Exit Sub
            End If

            Dim xDataArxiusNew As Date, xDataArxiusActual As Date
            Dim xArxiuNew As String = Path.Combine(Application.StartupPath, "GWnetUpd.new")
            Dim xArxiuAct As String = Path.Combine(Application.StartupPath, "GWnetUpd.exe")

            ' A pending updater ".new" file replaces the ".exe" only when it is newer; otherwise
            ' it is deleted. If no ".exe" exists, the ".new" file is simply renamed to it.
            If File.Exists(xArxiuNew) Then
                xDataArxiusNew = File.GetLastWriteTime(xArxiuNew)
                If File.Exists(xArxiuAct) Then
                    xDataArxiusActual = File.GetLastWriteTime(xArxiuAct)
                    If xDataArxiusActual < xDataArxiusNew Then
                        File.Delete(xArxiuAct)
                        File.Move(xArxiuNew, xArxiuAct)
                    Else
                        File.Delete(xArxiuNew)
                    End If
                Else
                    File.Move(xArxiuNew, xArxiuAct)
                End If
                mCercarActualitzacions = True
            Else
                ' With no pending file, the existing updater is used. If that is missing too, the
                ' user is told which file is absent and nothing is launched.
                If File.Exists(xArxiuAct) Then
                    mCercarActualitzacions = True
                Else
                    MsgBox(Trad("No es pot actualitzar perquè falta el fitxer {ES}No se puede actualizar porquè falta el fichero ", "", False) & xArxiuAct)
                    mCercarActualitzacions = False
                End If
            End If

            If mCercarActualitzacions Then
                ' Today's date is stored as the last update check before this form closes.
                SaveSetting(Application.ProductName, "Settings", "ConsultaActualitzacióÚltima", Today & "")
                ' The flag is set before Close is called, so it is already in place when this
                ' form's closing handlers run. The updater is started after Close, with "GemWin"
                ' as its argument.
                pbTancarSenseCondicions = True
                Close()
                Shell(xArxiuAct & " GemWin", vbNormalFocus)
            End If

        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MnuAnexionar_Click(sender As Object, e As EventArgs) Handles mnuAnexionar.Click
        Dim xFormulari As New frmAnexionar
        xFormulari.ShowDialog()
        xFormulari.Dispose()
    End Sub

    Private Sub mnuArxiusCentresDeCost_Click(sender As Object, e As EventArgs) Handles mnuArxiusCentresDeCost.Click
        Dim xFormulari2 As New frmCentres
        xFormulari2.ShowDialog()
        xFormulari2.Dispose()
    End Sub

    Private Sub mnuUtilsActualImportarArxiuTxt_Click(sender As Object, e As EventArgs) Handles mnuUtilsActualImportarArxiuTxt.Click
        Dim xFormTxt As New frmImportarTxt
        xFormTxt.ShowDialog()
        xFormTxt.Dispose()
    End Sub

    Private Sub mnuFinalRegularització_Click(sender As Object, e As EventArgs) Handles mnuFinalRegularització.Click
        Dim xFormulari As New frmFinalExerciciRegularitzar6i7
        xFormulari.ShowDialog()
        xFormulari.Dispose()
    End Sub

    Private Sub mnuFinalTancament_Click(sender As Object, e As EventArgs) Handles mnuFinalTancament.Click
        Dim xFormulari As New frmFinalExerciciTancament
        xFormulari.ShowDialog()
        xFormulari.Dispose()
    End Sub

    Private Sub MnuOpcionsPrograma_Click(sender As Object, e As EventArgs) Handles mnuOpcionsPrograma.Click
        Dim xFormulari As New frmOpcionsPrograma
        xFormulari.ShowDialog()
        xFormulari.Dispose()
    End Sub

    ''' <summary>
    ''' Counts ticks, and on the fortieth it stops the timer, resets the counter and shows a
    ''' message.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        mSecond = mSecond + 1
        If mSecond < 40 Then Exit Sub
        Timer1.Stop()
        mSecond = 0
        MsgBox("Timer Stopped....")
    End Sub

    Private Sub mnuPlaOficial_Click(sender As Object, e As EventArgs) Handles mnuPlaOficial.Click
        PGC_PlaDeComptes()
    End Sub

    Private Sub mnuBalOficialPlantilla_Click(sender As Object, e As EventArgs) Handles mnuBalOficialPlantilla.Click
        ' False and True choose the plain or the detailed template for the official balance sheet.
        zBalOficialPlantilla(False)
    End Sub

    Private Sub mnuBalOficialPlantillaDetallat_Click(sender As Object, e As EventArgs) Handles mnuBalOficialPlantillaDetallat.Click
        zBalOficialPlantilla(True)
    End Sub
End Class
