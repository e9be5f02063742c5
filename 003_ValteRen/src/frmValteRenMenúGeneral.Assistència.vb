Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Imprimeix els extractes de partides mensuals del Balanç Oficial cap a la Plantilla
    ''' </summary>
    Private Sub zBalOficialPlantilla(ByVal pDetallat As Boolean)
        Try
            Dim mForm As New frmCrViewer
            Dim mTLI As New CrystalDecisions.Shared.TableLogOnInfos
            Dim mTbli As New CrystalDecisions.Shared.TableLogOnInfo
            Dim mCI As New CrystalDecisions.Shared.ConnectionInfo
            Dim mTables As CrystalDecisions.CrystalReports.Engine.Tables
            Dim mTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim lPGC As String
            ' An empty result from TriaPGC ends the method before the cursor changes or any report
            ' is loaded, so cancelling the choice leaves nothing to restore.
            lPGC = TriaPGC(LaActual.PGC)
            If lPGC = "" Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' The report is read from the application folder. If the file is missing, Load throws,
            ' and the Catch shows the message and resets the cursor.
            mForm.mCryRpt.Load(Application.StartupPath & "\BalOficialPlantilla.rpt")
            ' Only DatabaseName is set, to GwMissatges.Camí. Every table in the report then
            ' receives this same ConnectionInfo, so all of them read from that path rather than
            ' the one stored in the .rpt.
            With mCI
                .DatabaseName = GwMissatges.Camí
            End With

            mTables = mForm.mCryRpt.Database.Tables
            For Each mTable In mTables
                mTbli = mTable.LogOnInfo
                mTbli.ConnectionInfo = mCI
                mTable.ApplyLogOnInfo(mTbli)
            Next

            ' Parameters are set after the logon info and before ReportSource is assigned, so the
            ' viewer's Refresh already has pPGC, pIdioma and pDetallat. pDetallat carries this
            ' method's argument.
            PasParamCR(mForm.mCryRpt, "pPGC", lPGC)
            PasParamCR(mForm.mCryRpt, "pIdioma", pbIdiomaActual)
            PasParamCR(mForm.mCryRpt, "pDetallat", pDetallat)
            With mForm.CrystalReportViewer1
                ' None hides the viewer's side panel, leaving only the report page.
                .ToolPanelView = ToolPanelViewType.None
                .ReportSource = mForm.mCryRpt
                .Refresh()
            End With
            mForm.Text = mForm.Text & ":  " & Me.Text
            ' Show is modeless, so the method continues at once and resets the cursor while the
            ' report window stays open.
            mForm.Show()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub mnuAssistènciaRemotaDescarregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssistènciaRemotaDescarregar.Click
        ' It starts True and becomes False only when the loop below finds the downloaded file, so
        ' True after the loop means a timeout.
        Dim lPerEsperar As Boolean = True
        Try
            'Descarrega i obre l'Assistent remot de la web de CalvaNor
            Dim lFitxer As String
            ' Amb el netejat i el copiat dels fitxers, anteriors al descarregament, ens oblidem dels problemes
            ' d'una versió descarregada que no passa l'antivirus
            lFitxer = Application.StartupPath & "\" & pbAssistentRemot
            ' This DownloadFile overload does not overwrite an existing file and would throw, so
            ' the old copy is removed first.
            If IO.File.Exists(lFitxer) Then IO.File.Delete(lFitxer)
            ToolStripStatusLabel1.Text = "Status: Downloading " & pbAssistentRemot
            StatusStrip1.Refresh()
            ' With showUI False no progress dialog appears, and 500 is the connection timeout in
            ' milliseconds. The call blocks the UI thread until the transfer ends or throws.
            My.Computer.Network.DownloadFile("https://www.calvanor.example/downloads/TeamGestSoft.exe", lFitxer, False, 500)
            ' n from 0 to 12 gives up to 13 checks, each miss followed by a 5-second sleep. At
            ' most 65 seconds pass before the timeout message, and the form does not repaint
            ' meanwhile.
            For n = 0 To 12
                If IO.File.Exists(lFitxer) Then
                    lPerEsperar = False
                    Exit For
                End If
                Threading.Thread.Sleep(5000)
            Next
            If lPerEsperar Then
                MsgBox(Trad(1087.203, "S'ha excedit el temps de descàrrega."))
                ToolStripStatusLabel1.Text = Trad(1087.203, "S'ha excedit el temps de descàrrega.")
                StatusStrip1.Refresh()
            Else
                MsgBox(Trad(1087.204, "Descàrrega completa"))
                ToolStripStatusLabel1.Text = ""
                StatusStrip1.Refresh()
                ' On success it hands over to the open handler, which now finds the file and
                ' starts it. That handler calls back here only when the file is missing, so the
                ' two do not loop after a good download.
                mnuAssistènciaRemotaObrir_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuAssistènciaRemotaObrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssistènciaRemotaObrir.Click
        Dim lFitxer As String = Application.StartupPath & "\" & pbAssistentRemot
        If IO.File.Exists(lFitxer) Then
            ' Shell starts the program and returns without waiting for it to finish.
            Shell(lFitxer, AppWinStyle.NormalFocus)
        Else
            Dim lResultat As String
            lResultat = Trad(1087.201, "Falta el component d'assistència remota.")
            lResultat &= vbCrLf & Trad(1087.202, "Voleu descarregar-lo de la web de CalvaNor ?")
            ' Yes runs the download handler, which comes back to this handler once the file
            ' exists.
            If MsgBox(lResultat, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mnuAssistènciaRemotaDescarregar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub mnuTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTutorial.Click
        TutorialApartats(0)
    End Sub

    Private Sub mnuIPPublica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIPPublica.Click
        MsgBox("La IP pública és: " & zIpPublica())
    End Sub

    Private Sub mnuInformacióSistema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInformacióSistema.Click
        ' Modal forms opened from these menu items are disposed right after ShowDialog returns,
        ' since closing a dialog does not free it.
        Dim mForm As New frmInformacioSistema
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub mnuLlicenciaProducte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLlicenciaProducte.Click
        Dim mForm As New frmValteRenRegistre
        ' Both values are set before ShowDialog so they are already in place when the registration
        ' form loads.
        mForm.mVenimMenuUtilitats = True
        mForm.btnEliminarRegistre.Visible = True
        mForm.ShowDialog()
        ' Unless the registration form left mNoTancarValteRen True, the main form closes.
        ' pbTancarSenseCondicions is set first so it is already True when the closing events
        ' raised by Close run.
        If mForm.mNoTancarValteRen = False Then
            pbTancarSenseCondicions = True
            Me.Close()
        End If
        mForm.Dispose()
    End Sub

    Private Sub mnuReferent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReferent.Click
        Dim mForm As New frmReferent
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub mnuConsultarNovetats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConsultarNovetats.Click
        Dim lPDF As String
        ' Only "ES" selects the Spanish file name. Every other language, including an empty one,
        ' gets NovetatsGW.pdf.
        lPDF = IIf(pbIdiomaActual = "ES", "NovedadesGW.pdf", "NovetatsGW.pdf")
        Me.Cursor = Cursors.WaitCursor
        ObrirAmbElSistema("http://www.calvanor.example/downloads/" & lPDF)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuVersions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVersions.Click
        Try
            Dim mForm As New frmCrViewer
            Dim mTableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
            Dim mTableLogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
            Dim mConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
            Dim mTableCollection As CrystalDecisions.CrystalReports.Engine.Tables
            Dim mObjecteTable As Object
            Dim mTable As CrystalDecisions.CrystalReports.Engine.Table

            ' These are the same steps as zBalOficialPlantilla, but for Versions.rpt, with only
            ' pIdioma passed and no PGC choice.
            Cursor = Cursors.WaitCursor
            With mForm
                .mCryRpt.Load(Application.StartupPath & "\Versions.rpt")
                With mConnectionInfo
                    .DatabaseName = GwMissatges.Camí
                End With

                mTableCollection = .mCryRpt.Database.Tables
                For Each mObjecteTable In mTableCollection
                    'Every table in the report is contained in this object
                    mTable = DirectCast(mObjecteTable, CrystalDecisions.CrystalReports.Engine.Table)
                    mTableLogOnInfo = mTable.LogOnInfo
                    mTableLogOnInfo.ConnectionInfo = mConnectionInfo
                    mTable.ApplyLogOnInfo(mTableLogOnInfo)
                Next

                PasParamCR(.mCryRpt, "pIdioma", pbIdiomaActual)

                With .CrystalReportViewer1
                    .ToolPanelView = ToolPanelViewType.None
                    .ReportSource = mForm.mCryRpt
                    .Refresh()
                End With
                .Text = .Text & ":  " & Me.Text
                .Show()
            End With
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Here the cursor is reset before the message box, so it is already normal while the
            ' message waits.
            Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuBalOficialComptesAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBalOficialComptesAssign.Click
        PGC_ModelsComptesAnuals_AssignacióComptes("", "")
    End Sub

    Private Sub mnuCostosLlistatsExtractesDeCompteExtracteIndividual_Click(sender As Object, e As EventArgs)
        mnuArxiusCentresDeCost_Click(sender, e)
    End Sub

    Private Sub mnuCostosLlistatsExtractesDeCompteLlistats_Click(sender As Object, e As EventArgs)
        Try
            If mnuLlistatsExtractesDeCompte.Checked Then
                frmExtractesDeCompteLlistat.Focus()
            Else
                With frmExtractesDeCompteLlistat
                    .MdiParent = Me
                    .Show()
                End With
                mnuLlistatsExtractesDeCompteLlistats.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuLogIVA_Click(sender As Object, e As EventArgs) Handles mnuLogIVA.Click
        Try
            ' Checked records that the default frmIVALog instance already lives in this MDI
            ' parent. Later clicks only focus it, and the first one attaches it, shows it and
            ' checks the item.
            If mnuLogIVA.Checked Then
                frmIVALog.Focus()
            Else
                With frmIVALog
                    .MdiParent = Me
                    .Show()
                End With
                mnuLogIVA.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuUtilsActualExportacióDadesFiscals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsActualExportacióDadesFiscals.Click
        Dim mForm As New frmExportarDadesFiscals
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub mnuAssistènciaRapida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssistènciaRapida.Click
        ' Unlike the remote assistant, nothing is downloaded here. A missing file only produces
        ' the message built from the two translated lines.
        Dim lFitxer As String = "C:\WINDOWS\system32\" & pbAssistentRemotWindows
        If IO.File.Exists(lFitxer) Then
            Shell(lFitxer, AppWinStyle.NormalFocus)
        Else
            Dim lResultat As String
            ' Each text holds the Catalan and Spanish versions joined by "{ES}", and Trad picks
            ' one of them.
            lResultat = Trad("Falta el component d'assistència ràpida de Windows." & "{ES}" & "Falta el componente de asistencia rápida de Windows.", "")
            lResultat &= vbCrLf & Trad("Només es compatible a partir de Windows 10" & "{ES}" & "Solo es compatible a partir de Windows 10", "")
            MsgBox(lResultat)
        End If
    End Sub

    Private Sub mnuUtilitatsInstalarmysqlconnectornet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitatsInstalarmysqlconnectornet.Click
        ' ObrirAmbElSistema receives the installer URL, so the download happens outside the
        ' application.
        ObrirAmbElSistema("https://www.calvanor.example/downloads/mysql-connector-net.msi")
    End Sub

#Region "Estàndards"
    Private Sub PartidesToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The toolbar buttons and XML menu items in this region each open one form modally and
        ' dispose it when it closes.
        Dim mForm As New frmPartides
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub AdjudicacionsToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim mForm As New frmAdjudicacions
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub PressupostosToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim mForm As New frmPressupost
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub LecturaFacturaEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LecturaFacturaEToolStripMenuItem.Click
        Dim mForm As New frmCarregaXML
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub CompararXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompararXMLToolStripMenuItem.Click
        Dim mForm As New frmCompararTagsXml
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub SignarXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignarXMLToolStripMenuItem.Click
        Dim mForm As New frmSignarXML
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub CorregirXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorregirXMLToolStripMenuItem.Click
        Dim mForm As New frmCorregirXML
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub ImportarAssentamentsXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarAssentamentsXMLToolStripMenuItem.Click
        Dim mForm As New frmImportarXmlFactures
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub ExtracteDeMovimentsPerPressupostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtracteDeMovimentsPerPressupostToolStripMenuItem.Click
        Dim mForm As New frmExtractesPressupostCentres
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub ExtracteDeMovimentsPerPartidaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtracteDeMovimentsPerPartidaToolStripMenuItem.Click
        Dim mForm As New frmExtractesPartida
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub PerduesIGuanysPerPressupostToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerduesIGuanysPerPressupostToolStripMenuItem.Click
        Dim mForm As New frmPerduesIGuanysPressupost
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub


    Private Sub mnuUtilsActualExportació_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilsActualExportació.Click
        Dim mForm As New frmExportació
        mForm.ShowDialog()
        mForm.Dispose()
    End Sub

    Private Sub frmValteRenMenúGeneral_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Escape is handled. It runs the exit menu handler and passes the key event through
        ' as its arguments, which works because KeyEventArgs derives from EventArgs.
        Select Case e.KeyCode
            Case Keys.Escape
                mnuSortir_Click(sender, e)
        End Select
    End Sub

#End Region

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is disposed only on an explicit Dispose, when disposing is True, and not
            ' from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Dispose run even when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
