' Shows the current accounting company's settings, held in the shared LaActual object, first as a
' read-only view and then as an editable one. On load, the form translates its captions through
' Trad, fills the plan combo and calls zCarregarDades, which copies every displayed value from
' LaActual and locks the inputs. btnModificar_Click unlocks them only when no other working
' windows are open and DemanarPassword accepts the "I" password. After that, the LostFocus
' handlers and the colour button write changed values back into LaActual and persist each one
' through DesarClau under its own key. Every handler with a Try reports failures in a message box
' that names the form and the method, and does not pass the exception on.
Partial Public Class frmComptabActualCaracterístiques
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Translates the captions before any data is loaded. Each control's Tag is the lookup key and
    ''' its current Text is the fallback, so untranslated controls keep their designer text.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object,
                        ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Text = Trad(Me.Tag, Me.Text, False)

            Dim control As Windows.Forms.Control
            Dim page As TabPage

            ' Only direct children of the form are visited here; controls inside other containers
            ' are handled by the tab-page and grp loops below or not at all.
            For Each control In Me.Controls
                If control.Tag <> "" Then control.Text = Trad(control.Tag, control.Text, True)
            Next

            For Each page In Me.TabControl1.TabPages
                ' Tab page captions are translated whether or not their Tag is set.
                page.Text = Trad(page.Tag, page.Text, True)

                Dim ctrl As Windows.Forms.Control
                For Each ctrl In page.Controls

                    If ctrl.Tag <> "" Then ctrl.Text = Trad(ctrl.Tag, ctrl.Text, True)
                    '<caso de multiidioma>
                    If LCase(ctrl.Name).StartsWith("grp") Then
                        For Each o In ctrl.Controls
                            ' o is untyped, so tag and text are resolved at run time through late
                            ' binding.
                            If o.tag <> "" Then o.text = Trad(o.tag, o.text, True)
                        Next
                    End If
                Next
            Next

            ' The combo is filled before zCarregarDades sets its Text to the current plan.
            OmplirComboPGCs(ComboPGC, LaActual.PGC)
            zCarregarDades()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Public so it can be called again: it restores every lock and shows btnModificar, which puts
    ''' the form back into the read-only view left by btnModificar_Click.
    ''' </summary>
    Public Sub zCarregarDades()
        Try
            ' The notice is built once and placed in each of the six account labels below whose
            ' account list is empty.
            Dim disponible As String = "  ** " & Trad(1052.401, "Sense comptes assignats", False) & " **"
            ' Only Length is read from this object, near the end. If the file at LaActual.Camí
            ' cannot be read, that step throws, the catch shows the message, and the version
            ' fields after it are not filled.
            Dim fileInfo1 As New System.IO.FileInfo(LaActual.Camí)

            Me.btnModificar.Visible = True

            Me.txtNom.Text = LaActual.Nom
            Me.txtNom.ReadOnly = True
            Me.txtNomFiscal.Text = LaActual.NomFiscal
            Me.txtNomFiscal.ReadOnly = True
            Me.txtNIF.Text = LaActual.NIF
            Me.txtNIF.ReadOnly = True
            Me.txtAdreça.Text = LaActual.Adreça
            Me.txtAdreça.ReadOnly = True

            Me.txtPaís.Text = LaActual.Pais
            Me.txtPaís.ReadOnly = True
            Me.lblPaís.Text = mClsPaís.xDescripció(LaActual.Pais, "")

            Me.txtCodiPostal.Text = LaActual.CodiPostal
            Me.txtCodiPostal.ReadOnly = True
            Me.btnTriaPaís.Enabled = False

            Me.txtPoblació.Text = LaActual.Població
            Me.txtPoblació.ReadOnly = True

            Me.txtContactePerso.Text = LaActual.ContactePerso
            Me.txtContactePerso.ReadOnly = True
            Me.txtContacteTelef.Text = LaActual.ContacteTelef
            Me.txtContacteTelef.ReadOnly = True
            Me.txtContacteEmail.Text = LaActual.ContacteEmail
            Me.txtContacteEmail.ReadOnly = True
            Me.txtCodiOficina.Text = LaActual.Oficina
            Me.txtCodiOficina.ReadOnly = True

            Me.txtDataInici.Text = LaActual.DataInici
            Me.txtDataFi.Text = LaActual.DataFi

            Me.txtNivells.Text = LaActual.NivellsText

            Me.comboPGC.Text = LaActual.PGC
            Me.comboPGC.Enabled = False
            Me.comboIdioma.Enabled = False
            ' The language code is compared with the first two characters of each item. If several
            ' items match, the last one wins; if none matches, the combo keeps its previous Text.
            For Each aux In Me.comboIdioma.Items
                If LaActual.Idioma = Strings.Left(CStr(aux), 2) Then Me.comboIdioma.Text = CStr(aux)
            Next

            Me.chkIVA.Checked = LaActual.OpcióIva
            Me.ChkSII.Checked = LaActual.OpcióSII
            Me.comboSiiEnviamentMT.Text = LaActual.SIITipusEnviament_MT
            Me.chkIRPF.Checked = LaActual.OpcióIrpf
            Me.chkDonacions.Checked = LaActual.OpcióDona182
            Me.chkCob.Checked = LaActual.OpcióVencimCobr
            Me.chkPag.Checked = LaActual.OpcióVencimPaga
            Me.chkDivises.Checked = LaActual.OpcióDivisa
            Me.chkMultiDiari.Checked = LaActual.OpcióMultiDiari
            Me.chkRecents.Checked = LaActual.OpcióRecents
            Me.chkComprovarNif.Checked = LaActual.OpcióComprovarNif
            Me.chkAmort.Checked = LaActual.OpcióAmort
            Me.chkCar.Checked = LaActual.OpcióCarCli
            Me.chkCostos.Checked = LaActual.OpcióCostos
            ' The cost-centre fields are filled only when the option is on; otherwise they keep
            ' whatever they already held.
            If LaActual.OpcióCostos Then
                Me.txtCentreCostPredeterminat.Text = LaActual.CentreCostPredeterminat
                Me.txtNivellsCostos.Text = LaActual.NivellsCostosCentresText
            End If
            Me.chkIva.Enabled = False
            Me.ChkSII.Enabled = False
            Me.comboSiiEnviamentMT.Enabled = False
            Me.chkIRPF.Enabled = False
            Me.chkDonacions.Enabled = False
            Me.chkCob.Enabled = False
            Me.chkPag.Enabled = False
            Me.chkDivises.Enabled = False
            Me.chkMultiDiari.Enabled = False
            Me.chkRecents.Enabled = False
            Me.chkComprovarNif.Enabled = False
            Me.chkAmort.Enabled = False
            Me.chkCar.Enabled = False
            Me.chkCostos.Enabled = False

            Me.lblIvaRepComptes.Text = ""
            ' All six account labels are built the same way: the label is cleared, then it gets
            ' either the notice or the accounts joined with ", ". For example, a list holding "A"
            ' and "B" gives "A, B".
            If LaActual.IVARepComptes.Count = 0 Then
                ' With no accounts, the notice goes into the accounts label and the caption label
                ' keeps its text.
                Me.lblIvaRepComptes.Text = disponible
            Else
                For Each aux As String In LaActual.IVARepComptes
                    ' The separator is added only once the label already has text, so the first
                    ' account has no leading comma.
                    Me.lblIvaRepComptes.Text += IIf(Me.lblIvaRepComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.lblIvaSupComptes.Text = ""
            If LaActual.IVASupComptes.Count = 0 Then
                Me.lblIvaSupComptes.Text = disponible
            Else
                For Each aux As String In LaActual.IVASupComptes
                    Me.lblIvaSupComptes.Text += IIf(Me.lblIvaSupComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.lblIRPFComptes.Text = ""
            If LaActual.IRPFProComptes.Count = 0 Then
                ' Here too the notice goes into the accounts label, not the caption.
                Me.lblIRPFComptes.Text = disponible
            Else
                For Each aux As String In LaActual.IRPFProComptes
                    Me.lblIRPFComptes.Text += IIf(Me.lblIRPFComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.lblDonacionsComptes.Text = ""
            If LaActual.DonaComptes.Count = 0 Then
                Me.lblDonacionsComptes.Text = disponible
            Else
                For Each aux As String In LaActual.DonaComptes
                    Me.lblDonacionsComptes.Text += IIf(Me.lblDonacionsComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.lblPagComptes.Text = ""
            If LaActual.ProEfectesComptes.Count = 0 Then
                Me.lblPagComptes.Text = disponible
            Else
                For Each aux As String In LaActual.ProEfectesComptes
                    Me.lblPagComptes.Text += IIf(Me.lblPagComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.lblCobComptes.Text = ""
            If LaActual.CliEfectesComptes.Count = 0 Then
                Me.lblCobComptes.Text = disponible
            Else
                For Each aux As String In LaActual.CliEfectesComptes
                    Me.lblCobComptes.Text += IIf(Me.lblCobComptes.Text = "", "", ", ") & aux
                Next
            End If
            Me.txtDataBloqueig.ReadOnly = True
            Me.btnCalendari.Enabled = False
            Me.chkPWB.Enabled = False
            Me.chkPWC.Enabled = False
            Me.chkPWE.Enabled = False
            Me.chkPWI.Enabled = False
            Me.btnPWB.Visible = False
            Me.btnPWC.Visible = False
            Me.btnPWE.Visible = False
            Me.btnPWI.Visible = False
            ' In consultation-only mode the Modify button stays disabled, so no field can be
            ' unlocked from this form.
            Me.btnModificar.Enabled = Not LaActual.ModeNomésConsulta
            ' The read-only checkbox can be used here only when the user is not restricted to
            ' consultation and the option is currently on.
            If LaActual.UsuariNomésConsulta = False And LaActual.OpcióNomésConsulta Then
                Me.chkNomesConsulta.Enabled = True
            Else
                Me.chkNomesConsulta.Enabled = False
            End If
            ' The empty-date value pbDataBuida is shown as a blank box rather than as a date.
            txtDataBloqueig.Text = IIf(LaActual.DataBloqueig.date = pbDataBuida, "", LaActual.DataBloqueig.date)
            Me.chkNomesConsulta.Checked = LaActual.OpcióNomésConsulta
            ' These checkboxes only show whether each password is set; the password values are
            ' never placed on the form.
            Me.chkPWE.Checked = LaActual.PasswordE <> ""
            Me.chkPWC.Checked = LaActual.PasswordC <> ""
            Me.chkPWI.Checked = LaActual.PasswordI <> ""
            Me.chkPWB.Checked = LaActual.PasswordB <> ""

            ' There are three states: no database password, the generic password pbPWgenèric, or
            ' any other password. The toggle button is offered only in the first two states, and
            ' its caption gives the opposite action.
            Select Case LaActual.PasswordMDB
                Case ""
                    btnContraGenèrica.Visible = True
                    btnContraGenèrica.Text = Trad(1052.302, "ACTIVAR la contrasenya genèrica", False)
                    lblContrasenyaAccess.Text = Trad(61.005, "La base de dades NO està protegida per cap contrasenya", False)
                    pictClauVerda.Visible = False
                    pictClauVermella.Visible = False

                Case pbPWgenèric
                    btnContraGenèrica.Visible = True
                    btnContraGenèrica.Text = Trad(1052.303, "DESACTIVAR la contrasenya genèrica", False)
                    lblContrasenyaAccess.Text = Trad(61.004, "La base de dades està protegida per una contrasenya genèrica", False)
                    pictClauVerda.Visible = True
                    pictClauVermella.Visible = False

                Case Else
                    btnContraGenèrica.Visible = False
                    lblContrasenyaAccess.Text = Trad(61.002, "La base de dades està protegida per una contrasenya", False)
                    pictClauVerda.Visible = False
                    pictClauVermella.Visible = True
            End Select

            ' ColorFons is kept as a Win32 colour integer; FromWin32 turns it into a .NET Color
            ' for the tab background.
            Me._tabApariència.BackColor = System.Drawing.ColorTranslator.FromWin32(LaActual.ColorFons)
            Me.btnColor.Enabled = False
            Me.btnColorAplicar.Enabled = False

            Me.txtUbicació.Text = LaActual.CarpetaUbicació
            Me.txtArxiu.Text = LaActual.NomArxiu
            ' The size is shown in kilobytes, rounded to a whole number with group separators. For
            ' example, 1,536,000 bytes / 1024 = 1500, shown as "1,500 KB", with the separator
            ' depending on the culture.
            Me.txtTamany.Text = Format(fileInfo1.Length / 1024, "#,0") & " KB"
            Me.txtVersióDades.Text = LaActual.VersióMDB
            Me.txtVersióAccess.Text = ""

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the chosen colour to the Appearance tab right away. It stores the colour only when
    ''' its Win32 value differs from LaActual.ColorFons; other windows are recoloured only by
    ''' btnColorAplicar.
    ''' </summary>
    Private Sub btnColor_Click(sender As System.Object, e As System.EventArgs) Handles btnColor.Click

        Try

            With Me.ColorDialog1
                ' Set the color property to the BackColor property of the tab page.
                .Color = Me._tabApariència.BackColor
                ' Allow the user to select a custom color.
                .AllowFullOpen = True
                .AnyColor = True
                .SolidColorOnly = False
                .ShowHelp = True

                ' Show the dialog.
                .ShowDialog()

                ' Set the new color.
                Me._tabApariència.BackColor = .Color
                ' Save the selected color to the Long Value property of the shared class module.
                Dim aux As Long = System.Drawing.ColorTranslator.ToWin32(.Color)
                ' Comparing first avoids a DesarClau write when the user keeps the same colour.
                If aux <> LaActual.ColorFons Then
                    LaActual.ColorFons = aux
                    LaActual.DesarClau("DadColorFons", aux, Nothing)            ' Long
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the stored value from LaActual rather than from the dialog, so it applies the colour
    ''' that btnColor_Click last saved.
    ''' </summary>
    Private Sub btnColorAplicar_Click(sender As System.Object, e As System.EventArgs) Handles btnColorAplicar.Click
        pbfrmlogo.BackColor = System.Drawing.ColorTranslator.FromWin32(LaActual.ColorFons)
    End Sub
    ''' <summary>
    ''' Unlocks the fields for editing. There are two gates: no other working window may be open,
    ''' and the "I" password must be accepted. If either gate fails, the form stays read-only.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As System.EventArgs) Handles btnModificar.Click
        Try
            Dim form As System.Windows.Forms.Form
            Dim OBS As String = ""
            Dim missatge As String = ""


            For Each form In System.Windows.Forms.Application.OpenForms
                ' The start-up, main-menu and starter forms and this form itself are not counted
                ' as blocking windows.
                If form.Name <> "frmValteRenLogoInicial" And form.Name <> "frmValteRenMenúGeneral" And form.Name <> "frmStarter" And form.Name <> Me.Name Then
                    OBS += form.Text & fCR(1)
                End If
            Next
            If OBS <> "" Then
                missatge = Trad(1085.002, "Tanqueu primer totes les finestres obertes:", False)
                ' After the message, every open form, including this one and the excluded ones, is
                ' restored if minimized and given focus. Then the method returns without unlocking
                ' anything.
                MsgBox(missatge & fCR(2) & OBS, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                For Each form In Application.OpenForms
                    If form.WindowState = FormWindowState.Minimized Then form.WindowState = FormWindowState.Normal
                    form.Focus()
                Next
                Exit Sub
            End If
            ' If the password is refused, the method returns here and every control keeps the lock
            ' set by zCarregarDades.
            If Not DemanarPassword("I", LaActual) Then Exit Sub

            ' Hiding the button stops the unlock step from running twice; zCarregarDades makes it
            ' visible again.
            Me.btnModificar.Visible = False

            Me.txtNom.ReadOnly = False
            Me.txtNomFiscal.ReadOnly = False
            Me.txtNIF.ReadOnly = False
            Me.txtAdreça.ReadOnly = False
            Me.txtCodiPostal.ReadOnly = False
            Me.txtPaís.ReadOnly = False
            Me.btnTriaPaís.Enabled = True
            Me.txtPoblació.ReadOnly = False
            Me.txtContactePerso.ReadOnly = False
            Me.txtContacteTelef.ReadOnly = False
            Me.txtContacteEmail.ReadOnly = False
            Me.txtCodiOficina.ReadOnly = False

            Me.comboPGC.Enabled = True
            Me.comboIdioma.Enabled = True
            Me.chkIVA.Enabled = True
            Me.ChkSII.Enabled = True
            Me.comboSiiEnviamentMT.Enabled = True
            Me.chkIRPF.Enabled = True
            Me.chkDonacions.Enabled = True
            Me.chkPag.Enabled = True
            ' The collections checkbox stays locked while LaActual.OpcióCarCli is on.
            Me.chkCob.Enabled = True And Not LaActual.OpcióCarCli
            Me.chkDivises.Enabled = True
            Me.chkMultiDiari.Enabled = True
            Me.chkRecents.Enabled = True
            Me.chkComprovarNif.Enabled = True
            ' These three options can be switched on only when their report file exists in the
            ' application's start-up folder.
            Me.chkAmort.Enabled = System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "ImmobilitzatGeneral.rpt"))
            Me.chkCar.Enabled = System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "ccCartera.rpt"))
            Me.chkCostos.Enabled = System.IO.File.Exists(System.IO.Path.Combine(Application.StartupPath, "Centres.rpt"))

            Me.LblIVARep.Enabled = True
            Me.LblIVASup.Enabled = True
            Me.lblIRPFComptes.Enabled = True
            Me.lblDonacionsComptes.Enabled = True
            Me.lblCobComptes.Enabled = True
            Me.lblPagComptes.Enabled = True
            ' The default cost centre becomes editable only if the cost option was already on when
            ' editing began; ticking chkCostos afterwards does not unlock it here.
            If LaActual.OpcióCostos Then
                Me.txtCentreCostPredeterminat.ReadOnly = False
            End If
            Me.txtDataBloqueig.ReadOnly = False
            Me.btnCalendari.Enabled = True
            Me.chkNomesConsulta.Enabled = True
            Me.btnPWB.Visible = True
            Me.btnPWC.Visible = True
            Me.btnPWE.Visible = True
            Me.btnPWI.Visible = True
            ' The generic-password button is enabled only when zCarregarDades made it visible,
            ' which happens only when there is no password or the generic one.
            If Me.btnContraGenèrica.Visible Then
                Me.btnContraGenèrica.Enabled = True
            End If
            Me.btnColor.Enabled = True
            Me.btnColorAplicar.Enabled = True
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the box trims the text in place, so the user sees the stored form. LaActual is
    ''' updated and persisted under "DadNomEmpresa" only when the trimmed text differs from the
    ''' current value, so leaving an unchanged field writes nothing.
    ''' </summary>
    Private Sub txtNom_LostFocus(sender As Object, e As System.EventArgs) Handles txtNom.LostFocus
        Me.txtNom.Text = Trim(Me.txtNom.Text)
        If Me.txtNom.Text <> LaActual.Nom Then
            LaActual.Nom = Me.txtNom.Text
            LaActual.DesarClau("DadNomEmpresa", Me.txtNom.Text, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same trim, compare and save pattern, under the key "DadNomFiscal".
    ''' </summary>
    Private Sub txtNomFiscal_LostFocus(sender As Object, e As System.EventArgs) Handles txtNomFiscal.LostFocus
        Me.txtNomFiscal.Text = Trim(Me.txtNomFiscal.Text)
        If Me.txtNomFiscal.Text <> LaActual.NomFiscal Then
            LaActual.NomFiscal = Me.txtNomFiscal.Text
            LaActual.DesarClau("DadNomFiscal", Me.txtNomFiscal.Text, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' An address that differs only by leading or trailing spaces trims to the stored value and is
    ''' not saved again.
    ''' </summary>
    Private Sub txtAdreça_LostFocus(sender As Object, e As System.EventArgs) Handles txtAdreça.LostFocus
        Me.txtAdreça.Text = Trim(Me.txtAdreça.Text)
        If Me.txtAdreça.Text <> LaActual.Adreça Then
            LaActual.Adreça = Me.txtAdreça.Text
            LaActual.DesarClau("DadAdreça", Me.txtAdreça.Text, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The postal code is saved as typed after trimming; its format is not checked here.
    ''' </summary>
    Private Sub txtCodiPostal_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodiPostal.LostFocus
        Me.txtCodiPostal.Text = Trim(Me.txtCodiPostal.Text)
        If Me.txtCodiPostal.Text <> LaActual.CodiPostal Then
            LaActual.CodiPostal = Me.txtCodiPostal.Text
            LaActual.DesarClau("DadCodiPostal", Me.txtCodiPostal.Text, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The e-mail address is trimmed and saved under "DadContacteEmail" without any format check.
    ''' </summary>
    Private Sub txtContacteEmail_LostFocus(sender As Object, e As System.EventArgs) Handles txtContacteEmail.LostFocus
        Me.txtContacteEmail.Text = Trim(Me.txtContacteEmail.Text)
        If Me.txtContacteEmail.Text <> LaActual.ContacteEmail Then
            LaActual.ContacteEmail = Me.txtContacteEmail.Text
            LaActual.DesarClau("DadContacteEmail", Me.txtContacteEmail.Text, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' The office code is persisted under "DadOficina" and kept in LaActual.Oficina, the field that
    ''' zCarregarDades reads back into this box.
    ''' </summary>
    Private Sub txtCodiOficina_LostFocus(sender As Object, e As System.EventArgs) Handles txtCodiOficina.LostFocus
        Me.txtCodiOficina.Text = Trim(Me.txtCodiOficina.Text)
        If Me.txtCodiOficina.Text <> LaActual.Oficina Then
            LaActual.Oficina = Me.txtCodiOficina.Text
            LaActual.DesarClau("DadOficina", Me.txtCodiOficina.Text, Nothing)
        End If
    End Sub
End Class
