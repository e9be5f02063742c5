' Opens the report, cost, VAT, balance and year-end windows from the main MDI window's menus. Most
' handlers share one pattern: if the menu item is already checked, the form's default instance
' just gets focus; otherwise the form becomes an MDI child of this window, is shown, and the item
' is checked. The Checked flag therefore stands for "window already open". The remaining handlers
' create a new form, show it modally and dispose it once it closes. Some paths first call
' DemanarPassword with LaActual and continue only when it returns True.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the journal listing with its number range preset to span the active journal of
    ''' LaActual, from entry 1 up to the last entry number.
    ''' </summary>
    Private Sub mnuLlistatsDiariAssentaments_Click(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles mnuLlistatsDiariAssentaments.Click
        Try
            ' The Checked flag is the only record here that the listing is open. Nothing in these
            ' handlers clears it, so the Else branch runs only while the item is still unchecked.
            If mnuLlistatsDiariAssentaments.Checked Then
                frmDiariLlistat.Focus()
            Else
                With frmDiariLlistat
                    ' MdiParent is assigned before Show so the window opens inside this frame
                    ' rather than as a separate top-level window. The accounting object and both
                    ' range fields are also set before Show, so the form has them when it first
                    ' appears.
                    .MdiParent = Me
                    ' 23-05-2023
                    .mClsComptabilitat = LaActual
                    .mNúmeroA = 1
                    ' The upper bound is element 0 of what AssentamentÚltim returns for
                    ' DiariActiuId. For example, if that element is 250, the listing covers
                    ' entries 1 to 250.
                    .mNúmeroZ = LaActual.AssentamentÚltim(LaActual.DiariActiuId)(0)
                    .Show()
                End With
                ' The item is checked only after Show has returned. If AssentamentÚltim or Show
                ' throws, control jumps to the Catch, the item stays unchecked, and the next click
                ' tries the whole setup again.
                mnuLlistatsDiariAssentaments.Checked = True
            End If
        Catch ex As Exception
            ' Reports the failure and swallows it. The message starts with this form's Name and
            ' the running handler's name from reflection, then fCR(2), then the exception text.
            ' The click ends quietly after the user closes the box.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same checked-item pattern for the journal summary window, but no fields are preset before it
    ''' is shown.
    ''' </summary>
    Private Sub mnuLlistatsDiariResum3_Click(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles mnuLlistatsDiariResum3.Click
        Try
            If mnuLlistatsDiariResum3.Checked Then
                frmDiariResum3.Focus()
            Else
                frmDiariResum3.MdiParent = Me
                frmDiariResum3.Show()
                mnuLlistatsDiariResum3.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Cost-centre extract listing, handled with the same open-or-focus pattern and no password
    ''' check.
    ''' </summary>
    Private Sub mnuCostosLlistatExtracteCentre_Click(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles mnuCostosLlistatExtracteCentre.Click
        Try
            If mnuCostosLlistatExtracteCentre.Checked Then
                frmExtractesDeCentreLlistat.Focus()
            Else
                frmExtractesDeCentreLlistat.MdiParent = Me
                frmExtractesDeCentreLlistat.Show()
                mnuCostosLlistatExtracteCentre.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' General operating-cost summary, opened or focused through its own menu item's Checked flag.
    ''' </summary>
    Private Sub mnuCostosResumGeneralExplotació_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles mnuCostosResumGeneralExplotació.Click
        Try
            If mnuCostosResumGeneralExplotació.Checked Then
                frmCostosResumGeneralExplotació.Focus()
            Else
                frmCostosResumGeneralExplotació.MdiParent = Me
                frmCostosResumGeneralExplotació.Show()
                mnuCostosResumGeneralExplotació.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' This cost sums-and-balances listing uses a different form from frmSumesiSaldosLlistat
    ''' further down. Unlike that one, it is not gated by DemanarPassword.
    ''' </summary>
    Private Sub mnuCostosSumesISaldos_Click(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) Handles mnuCostosSumesISaldos.Click
        Try
            If mnuCostosSumesISaldos.Checked Then
                frmCostosSumesiSaldosLlistat.Focus()
            Else
                frmCostosSumesiSaldosLlistat.MdiParent = Me
                frmCostosSumesiSaldosLlistat.Show()
                mnuCostosSumesISaldos.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Account extract listings window, opened or focused through the same Checked test.
    ''' </summary>
    Private Sub mnuLlistatsExtractesDeCompteLlistats_Click(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles mnuLlistatsExtractesDeCompteLlistats.Click
        Try
            If mnuLlistatsExtractesDeCompteLlistats.Checked Then
                frmExtractesDeCompteLlistat.Focus()
            Else
                frmExtractesDeCompteLlistat.MdiParent = Me
                frmExtractesDeCompteLlistat.Show()
                mnuLlistatsExtractesDeCompteLlistats.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates straight to zExtracteIndividual with no Try block, so any exception it lets out is
    ''' not caught by this handler.
    ''' </summary>
    Private Sub mnuLlistatsExtractesDeCompteExtracteIndividual_Click(ByVal sender As System.Object,
                                                                     ByVal e As System.EventArgs) Handles mnuLlistatsExtractesDeCompteExtracteIndividual.Click
        zExtracteIndividual()
    End Sub

    ''' <summary>
    ''' Each VAT listing has its own form and its own menu item, so the output listing, the input
    ''' listing and the settlement can be open at the same time.
    ''' </summary>
    Private Sub mnuLlistatsIvaRep_Click(ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles mnuLlistatsIvaRep.Click
        Try
            If mnuLlistatsIvaRep.Checked Then
                frmIvaRepLlistat.Focus()
            Else
                frmIvaRepLlistat.MdiParent = Me
                frmIvaRepLlistat.Show()
                mnuLlistatsIvaRep.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Same pattern as the listing above, using frmIvaSupLlistat and mnuLlistatsIvaSup.
    ''' </summary>
    Private Sub mnuLlistatsIvaSup_Click(ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles mnuLlistatsIvaSup.Click
        Try
            If mnuLlistatsIvaSup.Checked Then
                frmIvaSupLlistat.Focus()
            Else
                frmIvaSupLlistat.MdiParent = Me
                frmIvaSupLlistat.Show()
                mnuLlistatsIvaSup.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' VAT settlement listing. Its Checked flag is independent of the two VAT listings above.
    ''' </summary>
    Private Sub mnuLlistatsIvaLiquidació_Click(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles mnuLlistatsIvaLiquidació.Click
        Try
            If mnuLlistatsIvaLiquidació.Checked Then
                frmIvaLiquidacióLlistat.Focus()
            Else
                frmIvaLiquidacióLlistat.MdiParent = Me
                frmIvaLiquidacióLlistat.Show()
                mnuLlistatsIvaLiquidació.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' IRPF withholdings listing, handled with the same open-or-focus logic.
    ''' </summary>
    Private Sub mnuLlistatsRetencionsIRPF_Click(ByVal sender As System.Object,
                                                ByVal e As System.EventArgs) Handles mnuLlistatsRetencionsIRPF.Click
        Try
            If mnuLlistatsRetencionsIRPF.Checked Then
                frmRetenIRPFLlistat.Focus()
            Else
                frmRetenIRPFLlistat.MdiParent = Me
                frmRetenIRPFLlistat.Show()
                mnuLlistatsRetencionsIRPF.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Donations listing, using the same pattern.
    ''' </summary>
    Private Sub mnuLlistatsDonacions_Click(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles mnuLlistatsDonacions.Click
        Try
            If mnuLlistatsDonacions.Checked Then
                frmDonacionsLlistat.Focus()
            Else
                frmDonacionsLlistat.MdiParent = Me
                frmDonacionsLlistat.Show()
                mnuLlistatsDonacions.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Client bills listing window, opened once and then only focused on later clicks.
    ''' </summary>
    Private Sub mnuLlistatsCCLlistatEfectesClient_Click(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles mnuLlistatsCCLlistatEfectesClient.Click
        Try
            If mnuLlistatsCCLlistatEfectesClient.Checked Then
                frmCCLlistatEfectesClient.Focus()
            Else
                frmCCLlistatEfectesClient.MdiParent = Me
                frmCCLlistatEfectesClient.Show()
                mnuLlistatsCCLlistatEfectesClient.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Remittances listing. Note that the menu item's name uses lowercase "cc" while the form's
    ''' name uses "CC".
    ''' </summary>
    Private Sub mnuLlistatsccLlistatRemeses_Click(ByVal sender As System.Object,
                                                  ByVal e As System.EventArgs) Handles mnuLlistatsccLlistatRemeses.Click
        Try
            If mnuLlistatsccLlistatRemeses.Checked Then
                frmCCLlistatRemeses.Focus()
            Else
                frmCCLlistatRemeses.MdiParent = Me
                frmCCLlistatRemeses.Show()
                mnuLlistatsccLlistatRemeses.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Uses a With block on the default instance. The behaviour is the same as in the other
    ''' checked-item handlers.
    ''' </summary>
    Private Sub mnuLlistatsVencimCobr_Click(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) Handles mnuLlistatsVencimCobr.Click
        Try
            With frmVencimCobrLlistat
                If mnuLlistatsVencimCobr.Checked Then
                    .Focus()
                Else
                    .MdiParent = Me
                    .Show()
                    mnuLlistatsVencimCobr.Checked = True
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Payments-due listing, following the collections-due handler above without the With block.
    ''' </summary>
    Private Sub mnuLlistatsVencimPaga_Click(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) Handles mnuLlistatsVencimPaga.Click
        Try
            If mnuLlistatsVencimPaga.Checked Then
                frmVencimPagaLlistat.Focus()
            Else
                frmVencimPagaLlistat.MdiParent = Me
                frmVencimPagaLlistat.Show()
                mnuLlistatsVencimPaga.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' DemanarPassword("B", LaActual) runs before the Checked test. When it returns False the click
    ''' does nothing at all, not even focusing a window that is already open.
    ''' </summary>
    Private Sub mnuLlistatsSumesiSaldos_Click(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles mnuLlistatsSumesiSaldos.Click
        Try
            If DemanarPassword("B", LaActual) Then
                If mnuLlistatsSumesiSaldos.Checked Then
                    frmSumesiSaldosLlistat.Focus()
                Else
                    frmSumesiSaldosLlistat.MdiParent = Me
                    frmSumesiSaldosLlistat.Show()
                    mnuLlistatsSumesiSaldos.Checked = True
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub mnuLlistatsBalançosEstructurats_Click(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles mnuLlistatsBalançosEstructurats.Click

    End Sub

    ''' <summary>
    ''' Printing structured balances is gated by the same "B" check. Its open state is kept on
    ''' mnuLlistatsBalançosEstructurats rather than on the clicked item, so that item's Checked flag
    ''' decides whether frmBalEstruExec is focused or shown.
    ''' </summary>
    Private Sub mnuLlistatsBalançosEstructuratsImprimir_Click(ByVal sender As System.Object,
                                                              ByVal e As System.EventArgs) Handles mnuLlistatsBalançosEstructuratsImprimir.Click
        Try
            If DemanarPassword("B", LaActual) Then
                If mnuLlistatsBalançosEstructurats.Checked Then
                    frmBalEstruExec.Focus()
                Else
                    frmBalEstruExec.MdiParent = Me
                    frmBalEstruExec.Show()
                    mnuLlistatsBalançosEstructurats.Checked = True
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                       MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the structured-balance definitions in a fresh modal frmBalEstru. mCostos is set to
    ''' False before ShowDialog so the form has the flag when it opens. Dispose is needed because a
    ''' form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub mnuLlistatsBalançosEstructuratsModificar_Click(ByVal sender As System.Object,
                                                               ByVal e As System.EventArgs) Handles mnuLlistatsBalançosEstructuratsModificar.Click
        If DemanarPassword("B", LaActual) Then
            Dim FrmTmp As New frmBalEstru
            FrmTmp.mCostos = False
            FrmTmp.ShowDialog()
            FrmTmp.Dispose()
        End If
    End Sub


    Private Sub mnuLlistatsBalançosEstructuratsCostosModificar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FrmTmp As New frmBalEstru
        FrmTmp.mCostos = True
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' Modal dialogs like this one need no Checked tracking. ShowDialog blocks until the form
    ''' closes, so the menu cannot open a second copy in the meantime.
    ''' </summary>
    Private Sub mnuLlistatsComptesAnualsOficials_Click(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles mnuLlistatsComptesAnualsOficials.Click
        Dim FrmTmp As New frmComptesAnuals
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' Open-or-focus pattern for the cost version of the structured-balance window, but with no
    ''' password check and no Try block. An exception from Show is therefore not caught here.
    ''' </summary>
    Private Sub mnuLlistatsBalançosEstructuratsCost_Click(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles mnuLlistatsBalançosEstructuratsCost.Click
        If mnuLlistatsBalançosEstructuratsCost.Checked Then
            frmBalEstruExecCost.Focus()
        Else
            frmBalEstruExecCost.MdiParent = Me
            frmBalEstruExecCost.Show()
            mnuLlistatsBalançosEstructuratsCost.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the balance-definition editor with mCostos = True. Unlike the handler that
    ''' sets False, it is not gated by DemanarPassword.
    ''' </summary>
    Private Sub mnuLlistatsBalançosEstructuratsCostosModificar_Click(ByVal sender As System.Object,
                                                                     ByVal e As System.EventArgs) Handles mnuLlistatsBalançosEstructuratsCostosModificar.Click
        Dim FrmTmp As New frmBalEstru
        FrmTmp.mCostos = True
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' A new instance on each click means the dialog starts from its initial state every time. It
    ''' is released by Dispose after closing.
    ''' </summary>
    Private Sub mnuLlistatsResumCliPro_Click(ByVal sender As System.Object,
                                             ByVal e As System.EventArgs) Handles mnuLlistatsResumCliPro.Click
        Dim FrmTmp As New frmResumCliPro
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' Accumulated-values listing, opened as a modal dialog with the same create, show and dispose
    ''' sequence.
    ''' </summary>
    Private Sub mnuLlistatsValorsAcumulats14Periodes_Click(ByVal sender As System.Object,
                                                           ByVal e As System.EventArgs) Handles mnuLlistatsValorsAcumulats14Periodes.Click
        Dim FrmTmp As New frmLlistatAcum14Per
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' Expense report dialog. No properties are set before ShowDialog.
    ''' </summary>
    Private Sub mnuLlistatsRelacDespeses_Click(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles mnuLlistatsRelacDespeses.Click
        Dim FrmTmp As New frmRelacDespeses
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' Modal summary dialog, created and disposed within the click.
    ''' </summary>
    Private Sub mnuResum347_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles mnuResum347.Click
        Dim FrmTmp As New frmResum347
        FrmTmp.ShowDialog()
        FrmTmp.Dispose()
    End Sub

    ''' <summary>
    ''' The opening of a new year is gated by DemanarPassword("I", LaActual). When it passes,
    ''' frmFinalExerciciObertura runs modally with mActualització = False, set before ShowDialog.
    ''' </summary>
    Private Sub mnuFinalOberturaNova_Click(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles mnuFinalOberturaNova.Click
        If DemanarPassword("I", LaActual) Then
            Dim FrmTmp As New frmFinalExerciciObertura
            FrmTmp.mActualització = False
            FrmTmp.ShowDialog()
            FrmTmp.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same dialog under the same "I" check, differing only in mActualització = True. The two menu
    ''' items select the mode through this flag alone.
    ''' </summary>
    Private Sub mnuFinalOberturaActualització_Click(ByVal sender As System.Object,
                                                     ByVal e As System.EventArgs) Handles mnuFinalOberturaActualització.Click
        If DemanarPassword("I", LaActual) Then
            Dim FrmTmp As New frmFinalExerciciObertura
            FrmTmp.mActualització = True
            FrmTmp.ShowDialog()
            FrmTmp.Dispose()
        End If
    End Sub
End Class
