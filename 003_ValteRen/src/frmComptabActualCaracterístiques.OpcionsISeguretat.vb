' Keeps the current company's settings in the shared LaActual object in step with this form's
' controls, and persists each change through LaActual.DesarClau under a fixed key. Most handlers
' compare the control's value with the property held in memory and write only when they differ, so
' an event that repeats the stored value causes no save. Text fields are trimmed on LostFocus, and
' combos and checkboxes save on change. The four password buttons share one flow: check an
' existing password, open the change dialog, then read its result from pbTriatBoolean and pbTriat.
' The lock date gets validation and confirmation before it is stored.
Partial Public Class frmComptabActualCaracterístiques
    Inherits System.Windows.Forms.Form

    Private Sub txtContactePerso_LostFocus(sender As Object, e As EventArgs) Handles txtContactePerso.LostFocus
        ' The trimmed text is written back into the box, so the box shows exactly what is compared
        ' and saved, and " X " is treated the same as "X".
        txtContactePerso.Text = Trim(txtContactePerso.Text)
        ' When nothing has changed, nothing is saved, so tabbing through the field does not write
        ' to storage.
        If txtContactePerso.Text <> LaActual.ContactePerso Then
            LaActual.ContactePerso = txtContactePerso.Text
            LaActual.DesarClau("DadContactePerso", txtContactePerso.Text, Nothing)
        End If
    End Sub

    Private Sub txtContacteTelef_LostFocus(sender As Object, e As EventArgs) Handles txtContacteTelef.LostFocus
        txtContacteTelef.Text = Trim(txtContacteTelef.Text)
        If txtContacteTelef.Text <> LaActual.ContacteTelef Then
            LaActual.ContacteTelef = txtContacteTelef.Text
            LaActual.DesarClau("DadContacteTelef", txtContacteTelef.Text, Nothing)
        End If
    End Sub


    Private Sub txtNIF_LostFocus(sender As Object, e As EventArgs) Handles txtNIF.LostFocus
        txtNIF.Text = Trim(txtNIF.Text)
        If txtNIF.Text <> LaActual.NIF Then
            LaActual.NIF = txtNIF.Text
            LaActual.DesarClau("DadNIF", txtNIF.Text, Nothing)
        End If
    End Sub

    Private Sub txtPoblació_LostFocus(sender As Object, e As EventArgs) Handles txtPoblació.LostFocus
        txtPoblació.Text = Trim(txtPoblació.Text)
        If txtPoblació.Text <> LaActual.Població Then
            LaActual.Població = txtPoblació.Text
            LaActual.DesarClau("DadPoblació", txtPoblació.Text, Nothing)
        End If
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub ComboPGC_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboPGC.SelectedValueChanged
        ' Setting the combo from code also raises SelectedValueChanged, so the comparison keeps a
        ' programmatic load from saving the value it just read.
        If ComboPGC.Text <> LaActual.PGC Then
            LaActual.PGC = ComboPGC.Text
            LaActual.DesarClau("DadPGC", ComboPGC.Text, Nothing)
        End If
    End Sub


    Private Sub ComboIdioma_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboIdioma.SelectedValueChanged
        ' Only the first two characters of the combo text are compared and stored. Text starting
        ' "xy" stores "xy", and shorter text is stored whole.
        If Microsoft.VisualBasic.Left(ComboIdioma.Text, 2) <> LaActual.Idioma Then
            LaActual.Idioma = Microsoft.VisualBasic.Left(ComboIdioma.Text, 2)
            LaActual.DesarClau("DadIdioma", Microsoft.VisualBasic.Left(ComboIdioma.Text, 2), Nothing)
        End If

    End Sub

    Private Sub comboSiiEnviamentMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboSiiEnviamentMT.SelectedValueChanged
        ' Unlike the other handlers, this one has no comparison: every selection change saves the
        ' trimmed, upper-cased text, even when it equals the stored value.
        LaActual.SIITipusEnviament_MT = UCase(Trim(comboSiiEnviamentMT.Text))
        LaActual.DesarClau("DadSIITipusEnviament_MT", LaActual.SIITipusEnviament_MT, Nothing)
    End Sub

    Private Sub ChkIVA_CheckedChanged(sender As Object, e As EventArgs) Handles ChkIVA.CheckedChanged
        ' All checkbox handlers follow this pattern: compare with the in-memory flag, update it,
        ' and save the boolean through aSqlBoolean under its own key.
        If ChkIVA.Checked <> LaActual.OpcióIva Then
            LaActual.OpcióIva = ChkIVA.Checked
            LaActual.DesarClau("DadOpIVA", aSqlBoolean(ChkIVA.Checked), Nothing)
        End If

    End Sub

    Private Sub ChkSII_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSII.CheckedChanged
        If ChkSII.Checked <> LaActual.OpcióSII Then
            LaActual.OpcióSII = ChkSII.Checked
            LaActual.DesarClau("DadOpSII", aSqlBoolean(ChkSII.Checked), Nothing)
        End If

    End Sub

    Private Sub ChkIRPF_CheckedChanged(sender As Object, e As EventArgs) Handles chkIRPF.CheckedChanged
        If chkIRPF.Checked <> LaActual.OpcióIrpf Then
            LaActual.OpcióIrpf = chkIRPF.Checked
            LaActual.DesarClau("DadOpIRPF", aSqlBoolean(chkIRPF.Checked), Nothing)
        End If

    End Sub

    Private Sub ChkDonacions_CheckedChanged(sender As Object, e As EventArgs) Handles chkDonacions.CheckedChanged
        If chkDonacions.Checked <> LaActual.OpcióDona182 Then
            LaActual.OpcióDona182 = chkDonacions.Checked
            LaActual.DesarClau("DadOpDona182", aSqlBoolean(chkDonacions.Checked), Nothing)
        End If
    End Sub

    Private Sub ChkCob_CheckedChanged(sender As Object, e As EventArgs) Handles chkCob.CheckedChanged
        If chkCob.Checked <> LaActual.OpcióVencimCobr Then
            LaActual.OpcióVencimCobr = chkCob.Checked
            LaActual.DesarClau("DadOpVenCli", aSqlBoolean(chkCob.Checked), Nothing)
        End If

    End Sub

    Private Sub ChkPag_CheckedChanged(sender As Object, e As EventArgs) Handles chkPag.CheckedChanged
        If chkPag.Checked <> LaActual.OpcióVencimPaga Then
            LaActual.OpcióVencimPaga = chkPag.Checked
            LaActual.DesarClau("DadOpVenPro", aSqlBoolean(chkPag.Checked), Nothing)
        End If

    End Sub

    Private Sub chkDivises_CheckedChanged(sender As Object, e As EventArgs) Handles chkDivises.CheckedChanged
        If chkDivises.Checked <> LaActual.OpcióDivisa Then
            LaActual.OpcióDivisa = chkDivises.Checked
            LaActual.DesarClau("DadOpDivi", aSqlBoolean(chkDivises.Checked), Nothing)
        End If
    End Sub

    Private Sub chkMultiDiari_CheckedChanged(sender As Object, e As EventArgs) Handles chkMultiDiari.CheckedChanged
        If chkMultiDiari.Checked <> LaActual.OpcióMultiDiari Then
            LaActual.OpcióMultiDiari = chkMultiDiari.Checked
            LaActual.DesarClau("DadOpMultiDiari", aSqlBoolean(chkMultiDiari.Checked), Nothing)
        End If
    End Sub

    Private Sub chkRecents_CheckedChanged(sender As Object, e As EventArgs) Handles chkRecents.CheckedChanged
        If chkRecents.Checked <> LaActual.OpcióRecents Then
            LaActual.OpcióRecents = chkRecents.Checked
            LaActual.DesarClau("DadOpRecents", aSqlBoolean(chkRecents.Checked), Nothing)
        End If
    End Sub

    Private Sub chkComprovarNif_CheckedChanged(sender As Object, e As EventArgs) Handles chkComprovarNif.CheckedChanged
        If chkComprovarNif.Checked <> LaActual.OpcióComprovarNif Then
            LaActual.OpcióComprovarNif = chkComprovarNif.Checked
            LaActual.DesarClau("DadComprovarNif", aSqlBoolean(chkComprovarNif.Checked), Nothing)
        End If
    End Sub


    Private Sub chkNomesConsulta_CheckedChanged(sender As Object, e As EventArgs) Handles chkNomesConsulta.CheckedChanged
        Try
            ' The checkbox drives two properties, the saved option and the current mode, so the
            ' form's read-only state changes at once and not only on the next load.
            If chkNomesConsulta.Checked <> LaActual.OpcióNomésConsulta Then
                LaActual.OpcióNomésConsulta = chkNomesConsulta.Checked
                LaActual.ModeNomésConsulta = chkNomesConsulta.Checked
                LaActual.DesarClau("DadOpNomésConsulta", aSqlBoolean(chkNomesConsulta.Checked), Nothing)
                ' Clearing read-only mode passes the same sender and arguments on to
                ' btnModificar_Click. Setting the mode makes no such call.
                If Not chkNomesConsulta.Checked Then
                    btnModificar_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            ' Failures are reported with the form name and the running method's name, not thrown,
            ' which keeps a settings error from closing the form.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnPWE_Click(sender As Object, e As EventArgs) Handles btnPWE.Click
        Try
            ' The change dialog opens only when DemanarPassword returns True for level "E". The
            ' other buttons use levels "C", "I" and "B" with their own key, property and checkbox.
            If DemanarPassword("E", LaActual) Then
                Dim x As New frmPasswordCanviar
                With x
                    .ShowDialog()
                End With
                ' The dialog's outcome is read from the shared pbTriatBoolean and pbTriat after
                ' ShowDialog returns. The stored password is changed only when pbTriatBoolean is
                ' True.
                If pbTriatBoolean Then
                    LaActual.PasswordE = PassCodifica(pbTriat)
                    LaActual.DesarClau("DadDrowssapE", LaActual.PasswordE, Nothing)
                    ' The checkbox shows whether a password now exists: an encoded empty result
                    ' clears it, and any other result ticks it.
                    chkPWE.Checked = (LaActual.PasswordE <> "")
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub btnPWC_Click(sender As Object, e As EventArgs) Handles btnPWC.Click
        Try


            If DemanarPassword("C", LaActual) Then
                Dim x As New frmPasswordCanviar
                With x
                    .ShowDialog()
                End With
                If pbTriatBoolean Then
                    LaActual.PasswordC = PassCodifica(pbTriat)
                    LaActual.DesarClau("DadDrowssapC", LaActual.PasswordC, Nothing)
                    chkPWC.Checked = (LaActual.PasswordC <> "")
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnPWI_Click(sender As Object, e As EventArgs) Handles btnPWI.Click
        Try

            ' Same flow as the "E" password, here for level "I", stored under its own key into
            ' PasswordI.
            If DemanarPassword("I", LaActual) Then
                Dim x As New frmPasswordCanviar
                With x
                    .ShowDialog()
                End With
                If pbTriatBoolean Then
                    LaActual.PasswordI = PassCodifica(pbTriat)
                    LaActual.DesarClau("DadDrowssapI", LaActual.PasswordI, Nothing)
                    chkPWI.Checked = (LaActual.PasswordI <> "")
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnPWB_Click(sender As Object, e As EventArgs) Handles btnPWB.Click
        Try

            If DemanarPassword("B", LaActual) Then
                Dim x As New frmPasswordCanviar
                With x
                    .ShowDialog()
                End With
                If pbTriatBoolean Then
                    LaActual.PasswordB = PassCodifica(pbTriat)
                    LaActual.DesarClau("DadDrowssapB", LaActual.PasswordB, Nothing)
                    chkPWB.Checked = (LaActual.PasswordB <> "")
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub txtDataBloqueig_GotFocus(sender As Object, e As EventArgs) Handles txtDataBloqueig.GotFocus
        ' Selecting all on entry lets a typed date replace the old one instead of being inserted
        ' into it.
        txtDataBloqueig.SelectAll()
    End Sub

    Private Sub txtDataBloqueig_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDataBloqueig.KeyPress
        ' Enter is swallowed and turned into Tab, so pressing Enter leaves the box and runs the
        ' LostFocus validation.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDataBloqueig_LostFocus(sender As Object, e As EventArgs) Handles txtDataBloqueig.LostFocus
        Dim DB As Date
        Dim m As String = ""
        Dim antigaBloqueig As String = ""
        Try


            ' The raw text is kept before normalising. It is what tells a box the user cleared
            ' apart from text that ComprovarDates rejected and returned as empty.
            antigaBloqueig = txtDataBloqueig.Text
            txtDataBloqueig.Text = ComprovarDates(txtDataBloqueig, True)
            ' An empty box stands for the sentinel pbDataBuida, meaning no lock date, so the empty
            ' case is compared the same way as a real date.
            If txtDataBloqueig.Text = "" Then
                DB = pbDataBuida
            Else
                DB = CDate(txtDataBloqueig.Text)
            End If

            ' When the date matches the stored lock, nothing is shown or saved.
            If DB <> LaActual.DataBloqueig Then
                If DB <> pbDataBuida Then
                    ' A date outside the financial year is refused: the message shows the year's
                    ' start and end, and the box goes back to the stored lock date.
                    If Not LaActual.ÉsExercici(DB) Then
                        MsgBox("( " & txtDataBloqueig.Text & " )" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.", False) & fCR(1) & LaActual.DataInici & "  -  " & LaActual.DataFi, MsgBoxStyle.Exclamation)
                        txtDataBloqueig.Text = LaActual.DataBloqueig
                        Exit Sub
                    End If
                    m = Trad(6110.114, "Voleu establir el bloqueig de moviments fins al dia # ?", False)
                    m = Replace(m, "#", txtDataBloqueig.Text)
                    ' The new lock is stored only after the user says Yes. No puts the stored date
                    ' back, with & "" turning it into text.
                    If MsgBox(m, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        LaActual.DataBloqueig = CDate(txtDataBloqueig.Text)
                        LaActual.DesarClau("DadDataBloqueig", txtDataBloqueig.Text, Nothing)
                        Exit Sub
                    Else
                        txtDataBloqueig.Text = LaActual.DataBloqueig & ""
                        Exit Sub
                    End If
                Else
                    ' Reached when the normalised box is empty. The lock is offered for removal
                    ' only if one exists and the user left the box empty; removal saves an empty
                    ' string under the same key.
                    If LaActual.DataBloqueig <> pbDataBuida And antigaBloqueig = "" Then
                        If MsgBox(Trad(6110.115, "Voleu treure el bloqueig de moviments?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            LaActual.DataBloqueig = pbDataBuida
                            LaActual.DesarClau("DadDataBloqueig", "", Nothing)
                            Exit Sub
                        Else
                            txtDataBloqueig.Text = LaActual.DataBloqueig
                        End If
                    Else
                        ' Typed text that ComprovarDates turned into an empty string lands here.
                        ' For example, "abc" against a stored lock is not read as removal: the
                        ' stored date is put back.
                        txtDataBloqueig.Text = LaActual.DataBloqueig

                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendari_Click(sender As Object, e As EventArgs) Handles btnCalendari.Click
        Try
            Dim DB As Date = Nothing
            ' The calendar opens on the date already typed if it parses, otherwise on today.
            If IsDate(txtDataBloqueig.Text) Then
                DB = CDate(txtDataBloqueig.Text)
            Else
                DB = Today()
            End If
            DB = Calendari(DB)
            ' A result equal to Nothing, the default Date, leaves the box as it was.
            If DB <> Nothing Then
                txtDataBloqueig.Text = DB
                ' Focus is moved back to the box, so leaving it afterwards runs the same LostFocus
                ' checks as a typed date.
                txtDataBloqueig.Focus()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnContraGenèrica_Click(sender As Object, e As EventArgs) Handles btnContraGenèrica.Click
        Try
            Dim s As String = LaActual.PasswordMDB
            ' Compactar is called with the empty and generic passwords in opposite order,
            ' depending on whether the database password is empty or equal to pbPWgenèric.
            If s = "" Then
                LaActual.Compactar("", pbPWgenèric, True)
            Else
                If s = pbPWgenèric Then
                    LaActual.Compactar(pbPWgenèric, "", True)
                Else
                    'NO FEM RES. ja l'ha demanada obrint l'empresa
                End If
            End If
            Me_Load(ActiveForm, e) 'refresco constants de l'empresa AL DEVANT
            ' The button is disabled in every branch that reaches this point, including the one
            ' that does nothing, so it can be pressed only once while the form stays open.
            btnContraGenèrica.Enabled = False
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub txtCentreCostPredeterminat_LostFocus(sender As Object, e As EventArgs) Handles txtCentreCostPredeterminat.LostFocus
        txtCentreCostPredeterminat.Text = Trim(txtCentreCostPredeterminat.Text)
        ' Here the key is saved before the in-memory property is updated. If DesarClau throws, the
        ' property keeps its old value.
        If LaActual.CentreCostPredeterminat <> txtCentreCostPredeterminat.Text Then
            LaActual.DesarClau("DadCentreCost", txtCentreCostPredeterminat.Text, Nothing)
            LaActual.CentreCostPredeterminat = txtCentreCostPredeterminat.Text

        End If

    End Sub


End Class
