' Lets the user pick a second .mdb file (LaAnexa) to be joined into the one already open
' (LaActual), and checks that the two are compatible before allowing the merge. On load the form
' restores its size and position, relabels its controls and hides every option.
' BtnTriaCarpeta_Click gets a path from zExplorar, loads it and runs the checks. Only when every
' check passes does it set mProcedir, show the merge options through zActivarFrames and enable
' Acceptar. mProcedir, LaActual, LaAnexa and mCentrePredeterminat are shared between these
' handlers, and closing the form always asks for confirmation first.
Imports ICSharpCode


Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    Private Sub FrmAnexionar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'AQUEST CODI HA DE SER A TOTS ELS FORMULARIS
            Me.Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            ' Position and size come from the FormSetting helpers, keyed by the form's Name; the
            ' form's own numbers and three quarters of pbXmax and pbYmax are passed to them as
            ' given.
            Me.Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Name, 600, 600, pbYmax)
            'GRUP OBLIGATORI INICI
            Text = Trad(Tag, Text, True)
            ' When Tag is not empty, this second Trad call replaces the text produced by the line
            ' above.
            If Tag <> "" Then Text = Trad(Tag, Text, 0)

            'amb objectes de la galeria
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text)
                If LCase(Strings.Left(ctrl.name, 3)) = "grp" Then
                    For Each ctrl1 In ctrl.Controls
                        If ctrl1.tag <> "" Then ctrl1.text = Trad(ctrl1.tag, ctrl1.text)
                        If LCase(Strings.Left(ctrl1.name, 3)) = "grp" Then
                            For Each ctrl2 In ctrl1.Controls
                                If ctrl2.tag <> "" Then ctrl2.text = Trad(ctrl2.tag, ctrl2.text)
                            Next
                        End If
                    Next
                End If
            Next
            ToolTip1.SetToolTip(btnAcceptar, Trad("Acceptar{ES}Aceptar"))
            ToolTip1.SetToolTip(btnCancelar, Trad("Cancel·lar{ES}Cancelar"))
            ToolTip1.SetToolTip(btnTriaCarpeta, Trad("Escollir comptabilitat annexa{ES}Escojer contabilidad anexa"))
            'GRUP INICI
            mProcedir = False
            grpTotalParcial.Visible = False
            lblActual.Text = LaActual.Camí
            btnAcceptar.Enabled = False
            'GRUP FI
        Catch ex As Exception
            MsgBox(Name + " " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmAnexionar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled unless the user answers Yes. Because the Cancel button only
            ' calls Close, it also goes through this prompt.
            e.Cancel = Not (MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
            If e.Cancel = False Then
                ' Geometry is saved only when the close goes ahead, so the next Load reads these
                ' values back.
                FormSettingsDesar(Name, Left, Top, Width, Height)
                MyBase.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Name + " - " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the chosen path, or an empty string if the dialog is cancelled or throws. Callers
    ''' treat an empty result as no selection.
    ''' </summary>
    Private Function zExplorar(ByVal xCamí As String) As String
        zExplorar = ""
        Try
            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                ' The initial folder is set only when no path is given; otherwise the dialog
                ' starts from the preset FileName.
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = DialogResult.OK Then
                    zExplorar = .FileName
                End If
            End With
        Catch ex As Exception
            MsgBox(Name + " " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(1) + "Obrir .MDB" + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Group visibility follows the option buttons. For example, if LaActual uses several journals
    ''' and Parcial is unchecked, the destination journal combo is shown only when LaAnexa does not
    ''' use several journals.
    ''' </summary>
    Private Sub zActivarFrames()
        Try
            grpSeleccio.Visible = optParcial.Checked
            lblDiariO.Visible = LaAnexa.OpcióMultiDiari
            comboDiarisOrigen.Visible = LaAnexa.OpcióMultiDiari
            grpDates.Visible = optData.Checked
            grpNumeros.Visible = optNumero.Checked
            grpAuxiliars.Visible = optParcial.Checked
            '----------
            If LaActual.OpcióMultiDiari Then
                If optParcial.Checked Then
                    lblDiariD.Visible = True
                    ComboDiarisDesti.Visible = True
                Else
                    lblDiariD.Visible = Not LaAnexa.OpcióMultiDiari
                    ComboDiarisDesti.Visible = Not LaAnexa.OpcióMultiDiari
                End If
            Else
                lblDiariD.Visible = False
                ComboDiarisDesti.Visible = False
            End If
        Catch ex As Exception
            MsgBox(Name + " - " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnTriaCarpeta_Click(sender As Object, e As EventArgs) Handles btnTriaCarpeta.Click
        Dim zCamí As String
        'GRUP INICI
        mProcedir = False
        grpTotalParcial.Visible = False
        grpSeleccio.Visible = False
        zCamí = ""
        Try
            zCamí = zExplorar(LaActual.Camí)
            txtAnexa.Text = zCamí
            If zCamí <> "" Then
                ' Once the file loads, the checks run in this order: currency, start date, the
                ' level text of the chart of accounts, then same path. The first mismatch shows
                ' its message, and the later checks are skipped.
                If LaAnexa.Carregar(zCamí, False, False, True, "") Then
                    'comprovaciones
                    If LaActual.Euros <> LaAnexa.Euros Then
                        MsgBox(Trad(5610, "Les dues comptabilitats tenen la unitat monetària diferent."))
                    Else
                        If LaActual.DataInici <> LaAnexa.DataInici Then
                            MsgBox(Trad(5611, "Exercicis diferents :") + fCR(2) +
                                   LaActual.Nom + fCR(1) +
                                   "   " & LaActual.DataInici & " -- " & LaActual.DataFi + fCR(2) +
                                   LaAnexa.Nom + fCR(1) +
                                   "   " & LaAnexa.DataInici & " -- " & LaAnexa.DataFi)
                        Else
                            If LaActual.NivellsText <> LaAnexa.NivellsText Then
                                MsgBox(Trad(5612, "Nivells de codificació del Pla de Comptes diferents :") + fCR(2) + LaActual.Nom + fCR(1) + "   " + LaActual.NivellsText + fCR(2) + LaAnexa.Nom + fCR(1) + "   " + LaAnexa.NivellsText)
                            Else
                                If LaActual.Camí = LaAnexa.Camí Then
                                    MsgBox(Trad(5613, "No es pot anexionar una comptabilitat sobre ella mateixa!!."))
                                Else
                                    mProcedir = True
                                    grpTotalParcial.Visible = True
                                    zActivarFrames()
                                    ' Each transfer option is enabled only when both files have
                                    ' it, and it starts checked exactly when it is enabled.
                                    chkIva.Enabled = LaActual.OpcióIva And LaAnexa.OpcióIva
                                    chkIva.Checked = IIf(chkIva.Enabled = True, True, False)
                                    chkIRPF.Enabled = LaActual.OpcióIrpf And LaAnexa.OpcióIrpf
                                    chkIRPF.Checked = IIf(chkIRPF.Enabled = True, True, False)
                                    chkDonacions182.Enabled = LaActual.OpcióDona182 And LaAnexa.OpcióDona182
                                    chkDonacions182.Checked = IIf(chkDonacions182.Enabled = True, True, False)
                                    chkCob.Enabled = LaActual.OpcióVencimCobr And LaAnexa.OpcióVencimCobr
                                    chkCob.Checked = IIf(chkCob.Enabled = True, True, False)
                                    chkPag.Enabled = LaActual.OpcióVencimPaga And LaAnexa.OpcióVencimPaga
                                    chkPag.Checked = IIf(chkPag.Enabled = True, True, False)
                                    chkNotes.Enabled = True
                                    chkNotes.Checked = True
                                    ' The date range starts as the whole period of the attached
                                    ' file.
                                    txtdata0.Text = LaAnexa.DataInici
                                    txtdata1.Text = LaAnexa.DataFi
                                    zMostraPrimerÚltimAnexa()
                                End If
                            End If
                        End If
                    End If
                    ' A rejected file is emptied so that LaAnexa holds no data from it.
                    If mProcedir = False Then LaAnexa.Buidar()
                End If
            End If
            If mProcedir Then
                ' Cost centres are checked only when the earlier checks passed and LaActual uses
                ' them. If LaAnexa lacks them, a default centre must be chosen instead.
                If LaActual.OpcióCostos Then
                    If LaAnexa.OpcióCostos Then
                        If LaActual.NivellsCostosCentresText <> LaAnexa.NivellsCostosCentresText Then
                            MsgBox(Trad(5612.001, "Nivells de codificació dels Centres de Cost diferents :") + fCR(2) + LaActual.Nom + fCR(1) + "   " + LaActual.NivellsCostosCentresText + fCR(2) + LaAnexa.Nom + fCR(1) + "   " + LaAnexa.NivellsCostosCentresText)
                            mProcedir = False
                        End If
                    Else
                        MsgBox(Trad(5614, "Escolliu un Centre de Cost per si hi ha assentaments que en necessitin."))
                        ' Appending "" turns a Nothing result into an empty string, so Len gives 0
                        ' and the process counts as cancelled.
                        mCentrePredeterminat = TriaCentre("") & ""
                        If Len(mCentrePredeterminat) = 0 Then
                            MsgBox(Trad(3.002, "Procés cancelat."))
                            mProcedir = False
                        End If
                    End If
                End If
            End If
            ' This also covers a rejection at the cost-centre step, which happens after the first
            ' Buidar.
            If mProcedir = False Then LaAnexa.Buidar()
            ' Only an approved file fills the journal combos and enables Acceptar. Otherwise the
            ' path box and the origin combo are cleared.
            If mProcedir Then
                btnAcceptar.Enabled = True
                LaAnexa.DiarisOmplirCombo(comboDiarisOrigen)
                LaActual.DiarisOmplirCombo(ComboDiarisDesti)
            Else
                btnAcceptar.Enabled = False
                txtAnexa.Text = ""
                comboDiarisOrigen.Items.Clear()
            End If
        Catch ex As Exception
            MsgBox(Name + " - " + System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
