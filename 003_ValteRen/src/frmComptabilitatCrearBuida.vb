''' <summary>
''' Creates a new, empty accounting file from a template and makes it the open accounting. On load
''' the form restores its geometry, translates tagged captions, fills the month list in the current
''' language and keeps that array in mMesos; on show it picks the PGC, the language and the current
''' year. Key-press handlers limit the level boxes to single digits and enable only as many boxes as
''' the chosen level count, while xMesos works out the end month and year of the fiscal year from
''' the start month. Accepting checks the levels and the file name, copies the template to the new
''' path, writes the general settings and the special accounts into it, then reopens it and
''' refreshes the main menu and logo.
''' </summary>
Public Class frmComptabilitatCrearBuida
    'creació d'una comptable amb estructura definida
#Region " ESTADISTIQUES "
#End Region

#Region "ATRIBUTS , PROPIETATS , ENUM"
    ''' <summary>
    ''' Number of account-plan levels in use. Shown sets it to 4 and the level-count key press sets
    ''' it to 2 to 5; it decides which txtNivells boxes are enabled.
    ''' </summary>
    Dim mQuantsNivells As Integer
    ''' <summary>
    ''' Number of cost-centre levels. Shown sets it to 1 and its key press sets it to 1 to 4; it
    ''' decides which txtNivellsCostos boxes are enabled.
    ''' </summary>
    Dim mQuantsNivellsCostos As Integer
    ''' <summary>
    ''' Twelve month names in the active language, chosen in Load. Both xMesos and the start-month
    ''' write look months up in this array, so it must be filled before either of them runs.
    ''' </summary>
    Dim mMesos() As String
#End Region

#Region "EVENTS"
    Private Sub FrmComptabilitatCrearBuida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Restores the geometry that FormSettingsDesar stores on close, keyed by the form
            ' name.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text, False)
            End If
            'si hi ha controls sense traduir els traduim, els que portin Tag
            For Each fCtrl In Me.Controls
                ' Tagged controls get their caption translated. Controls inside a container whose
                ' name starts with "grp" are visited one level deeper, so anything nested further
                ' down keeps its text.
                If fCtrl.tag <> "" Then
                    fCtrl.text = Trad(fCtrl.tag, fCtrl.text, False)
                End If

                If LCase(Microsoft.VisualBasic.Left(fCtrl.name, 3)) = "grp" Then
                    For Each fCtrl2 In fCtrl.Controls
                        If fCtrl2.tag <> "" Then
                            fCtrl2.text = Trad(fCtrl2.tag, fCtrl2.text, False)
                        End If

                    Next
                End If
            Next


            'opcions checkbox
            Dim xruta_reports As String
            ' The cost-centre option is offered only when the Centres.rpt report sits in the
            ' program folder.
            xruta_reports = System.IO.Path.Combine(Application.StartupPath, "Centres.rpt")
            If System.IO.File.Exists(xruta_reports) = True Then
                chkCostos.Enabled = True
            Else
                chkCostos.Enabled = False
            End If


            'les opcions que s'apliquen per defecte
            'carreguem els idiomes
            Select Case pbIdiomaActual


                ' Each language branch fills the combo with its twelve names and keeps the same
                ' array in mMesos, so combo text and array positions line up. Any language not
                ' listed falls back to the Spanish list.
                Case "CA", "AN"

                    Dim I As Integer
                    For I = 0 To 11
                        comboMesos.Items.Add(pbMesosCA(I))
                    Next
                    mMesos = pbMesosCA


                Case "EN"

                    Dim I As Integer
                    For I = 0 To 11
                        comboMesos.Items.Add(pbMesosEN(I))
                    Next
                    mMesos = pbMesosEN

                Case "FR"

                    Dim I As Integer
                    For I = 0 To 11
                        comboMesos.Items.Add(pbMesosFR(I))
                    Next
                    mMesos = pbMesosFR


                Case Else    ' Valor per defecte en Castallà

                    Dim I As Integer
                    For I = 0 To 11
                        comboMesos.Items.Add(pbMesosES(I))
                    Next
                    mMesos = pbMesosES


            End Select
            ' The default fiscal year runs from the first month to the twelfth month of the same
            ' year.
            comboMesos.Text = mMesos(0)
            txtMesFi.Text = mMesos(11) 'ja que es el mateix any fiscal default

            'nova carpeta
            If LaActual.CarpetaUbicació <> "" Then
                txtNovaCarpeta.Text = LaActual.CarpetaUbicació
            Else
                txtNovaCarpeta.Text = Application.StartupPath
            End If

        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodBase.GetCurrentMethod.Name + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub frmComptabilitatCrearBuida_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            ' Stores the geometry that Load reads back through the FormSetting calls.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodBase.GetCurrentMethod.Name + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after Load, so mMesos and the month combo are already filled when the defaults below
    ''' are set.
    ''' </summary>
    Private Sub frmComptabilitatCrearBuida_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' exercici de periode anual

        OmplirComboPGCs(ComboPGC, LaActual.PGC)

        Dim q As Object

        For Each q In Me.ComboIdioma.Items


            ' Language items are matched by their first two characters against the open
            ' accounting's language code. With no match the combo keeps its current text.
            If LaActual.Idioma = Microsoft.VisualBasic.Left(CStr(q), 2) Then
                Me.ComboIdioma.Text = CStr(q)
            End If

        Next

        ' Both years start at the current year, which matches the first-to-twelfth-month default
        ' set in Load.
        Me.txtAnyInicial.Text = CStr(Microsoft.VisualBasic.Year(Now))
        Me.txtAnyFi.Text = Me.txtAnyInicial.Text
        '---
        mQuantsNivells = 4
        ' These counts only seed the key-press handlers. BtnAcceptar reads the count boxes' text,
        ' not these fields.
        mQuantsNivellsCostos = 1

        '----





    End Sub

    Private Sub txtAnyInicial_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnyInicial.LostFocus
        ' The end year may depend on the start year, so it is recomputed when the start year box
        ' loses focus.
        xMesos(False)
    End Sub
#End Region

#Region "METODES PRIVATS"
    ''' <summary>
    ''' Derives the end of a twelve-month fiscal year from the start month in comboMesos and from
    ''' the start year. The position that AScan returns selects the branch. At 0 the year ends on
    ''' the last month of the same year. At 1 to 11 it ends on the month before, one year later: a
    ''' position of 3 gives end month mMesos(2) and, for start year N, end year N+1. Any other
    ''' result shows the incorrect-month message and leaves both end fields as they were.
    ''' </summary>
    Private Sub xMesos(ByVal Cancel As Boolean)
        Try


            Dim num As Integer = AScan(mMesos, comboMesos.Text, True)


            Select Case num
                Case 1 To 11

                    txtMesFi.Text = mMesos(num - 1)
                    ' CDbl throws on a start year that is not numeric. The Catch then reports it,
                    ' with the end month already updated but the end year unchanged.
                    txtAnyFi.Text = CStr(CDbl(txtAnyInicial.Text) + 1)


                Case 0

                    txtMesFi.Text = mMesos(11)
                    txtAnyFi.Text = Me.txtAnyInicial.Text

                Case Else
                    MsgBox(Trad(8.025, "mes incorrecte", False))
                    Cancel = True

            End Select
        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodBase.GetCurrentMethod.Name + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


#End Region

#Region "BTN.- ACCEPTAR"

    ''' <summary>
    ''' Checks the input, then builds the accounting in order: copy the template, open it, write the
    ''' settings, close it and reload it. xPas names the step in progress so the error message shows
    ''' where it stopped.
    ''' </summary>
    Private Sub BtnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click


        Dim xRutaNova As String
        Dim xPas As String = ""
        Try
            Dim xQuants As Double = Val(txtQuantsNivells.Text)

            Dim i As Double
            Dim xC1 As Control()
            Dim xC2 As Control()

            ' Level widths must strictly increase from box to box. For example, 2,3,4,7 passes,
            ' while 2,3,3 fails at the third box. With a count of 1 or less the loop does not run.
            ' Controls.Find with True also searches nested controls, so boxes inside the group box
            ' are found.
            For i = 2 To xQuants
                xC1 = Controls.Find("txtNivells" + CStr(i - 1), True)
                xC2 = Controls.Find("txtNivells" + CStr(i), True)

                If Val(xC2(0).Text) <= Val(xC1(0).Text) Then
                    MsgBox(Trad(6109.111, "Els nivells del Pla de Comptes, són incorrectes.", False), MsgBoxStyle.OkOnly)
                    Exit Sub
                End If


            Next
            If chkCostos.Checked Then
                xQuants = Val(txtQuantsNivellsCostos.Text)

                ' Cost-centre levels are checked only when that option is on and more than one
                ' level is in use. The same strictly-increasing rule applies.
                If xQuants > 1 Then

                    For i = 2 To xQuants
                        xC1 = Controls.Find("txtNivellsCostos" + CStr(i - 1), True)
                        xC2 = Controls.Find("txtNivellsCostos" + CStr(i), True)

                        If Val(xC2(0).Text) <= Val(xC1(0).Text) Then
                            MsgBox(Trad(6112.111, "Els nivells dels Centres de Cost, són incorrectes.", False), MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If
                    Next
                End If

            End If
            'nom del fitxer
            If Len(Trim(Me.txtNouFitxer.Text)) = 0 Then
                MsgBox(Trad(6106.001, "Indiqueu el Nom d'ARXIU de la nova comptabilitat.", False), MsgBoxStyle.OkOnly)
                Exit Sub
            Else
                ' Folder and name are trimmed before they are joined. The name box has already
                ' added the .mdb extension when it lost focus.
                xRutaNova = System.IO.Path.Combine(Trim(Me.txtNovaCarpeta.Text), Trim(Me.txtNouFitxer.Text))

            End If

            'comprovem si ja existeix
            If System.IO.File.Exists(xRutaNova) Then
                ' The currently open set is never deleted. An existing file whose path string
                ' equals LaActual.Camí in any letter case stops here, before the overwrite prompt.
                If String.Equals(xRutaNova, LaActual.Camí, StringComparison.OrdinalIgnoreCase) Then
                    MsgBox(Trad(6120.001, "Atenció, aquesta és la comptabilitat que teniu oberta actualment.", False) + fCR(2) + Trad(6120.002, "No es pot sobreescriure", False), MsgBoxStyle.OkOnly)

                    Exit Sub
                End If
                xPas = "Esborrar Anterior"
                If MsgBox(Trad(4405, "Aquest arxiu ja existeix. Es pot sobreescriure ? ", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The existing file is deleted first because File.Copy is called below without
                    ' the overwrite flag and fails when the target exists.
                    System.IO.File.Delete(xRutaNova)
                Else
                    Exit Sub
                End If
            End If

            'copiar a la nova dreta
            xPas = "Copiar buida"
            ' pbGwModCamí is the template that becomes the empty new accounting.
            System.IO.File.Copy(pbGwModCamí, xRutaNova)

            'obrir la nova
            If LaActual.Camí <> "" Then LaActual.Buidar()
            ' Any accounting that is open is emptied before LaActual points at the copy and loads
            ' it, so the writes below go into the new file.
            LaActual.Camí = xRutaNova
            xPas = "Obrir Nova"

            LaActual.Carregar(LaActual.Camí, False, False, True, "")


            '  resessar

            Me.Cursor = Cursors.WaitCursor

            xPas = "Arxiu de Dades Generals"
            ' Each call writes one key/value row of DadesGenerals through LaActual. Several keys
            ' get empty or fixed values; the others come from the form.
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadAnyInicial", Trim(Me.txtAnyInicial.Text), LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadCentreCost", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadConsolidació", False, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapB", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapC", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapE", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapI", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadEuro", True, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadIdioma", UCase(Microsoft.VisualBasic.Left(ComboIdioma.Text, 2)), LaActual, False)
            ' The start month is stored as the AScan result plus one.
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadMesInicial", AScan(mMesos, comboMesos.Text, False) + 1, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNIF", "", LaActual, False)


            ' Level widths are joined into one string. Boxes that the level-count handler disabled
            ' were emptied, so four levels of 2,3,4,7 store "2347".
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivells", txtNivells1.Text + txtNivells2.Text + txtNivells3.Text + txtNivells4.Text + txtNivells5.Text, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomEmpresa", Trim(txtNomEmpresa.Text), LaActual, False)


            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomFiscal", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOficina", "", LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCarCli", False, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCost", chkCostos.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDivi", chkDivi.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIrpf", chkIRPF.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDona182", chkDona182.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIva", chkIva.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpSII", chkSII.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpMultiDiari", chkMultiDiari.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpNomésConsulta", False, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpRecents", chkRecents.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenCli", chkVenCli.Checked, LaActual, False)
            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenPro", chkVenPro.Checked, LaActual, False)

            EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadPGC", ComboPGC.Text, LaActual, False)

            'Nivells de centres de cost
            If chkCostos.Checked Then EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivellsCostos", txtNivellsCostos1.Text + txtNivellsCostos2.Text + txtNivellsCostos3.Text + txtNivellsCostos4.Text, LaActual, False)

            xPas = "Assignació de comptes especials"
            ' Fixed account numbers are written into Excepcionals for these four type codes.
            EscrDadGen("Excepcionals", "ExcTipus", "ExcCompte", "IVR", "477", LaActual, False)
            EscrDadGen("Excepcionals", "ExcTipus", "ExcCompte", "IVS", "472", LaActual, False)
            EscrDadGen("Excepcionals", "ExcTipus", "ExcCompte", "IRP", "475", LaActual, False)
            EscrDadGen("Excepcionals", "ExcTipus", "ExcCompte", "PIG", "12900", LaActual, False)

            Dim xRuta As String
            ' The path is kept in xRuta before Buidar, and the new file is reloaded from it so
            ' LaActual exposes the values just written.
            xRuta = LaActual.Camí
            LaActual.Buidar()

            'obrir comptabilitat
            pbfrmMenúGeneral.zActivarMenú(False)


            ' The menu is disabled during the reload and re-enabled only when the load succeeds.
            If LaActual.Carregar(xRuta, False, False, True, "") Then

                ' The global language follows the language of the new file.
                pbIdiomaActual = LaActual.Idioma
                pbfrmMenúGeneral.ToolStripIdioma.Text = LaActual.Idioma
                pbfrmMenúGeneral.zActivarMenú(True)

                Me.Cursor = Cursors.Default

                pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                pbfrmMenúGeneral.Text = pbfrmMenúGeneral.Tag & Space(20) & LaActual.Nom
                pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)

                pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) + ": " + CStr(LaActual.AnyInici)
                ' A fiscal year that does not start in month 1 spans two calendar years, so the
                ' label shows both. Start year N gives "N - N+1".
                If LaActual.MesInici <> 1 Then
                    pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text + " - " + CStr(LaActual.AnyInici + 1)
                End If

                If LaActual.OpcióRecents Then
                    pbClsRecentsMenú.RecentsAnotarAlPrimer(xRuta)
                End If


                pbfrmlogo.BackColor = ColorTranslator.FromWin32(LaActual.ColorFons)
                ' The reminder appears only when at least one of the IRPF, 182 or IVA options is
                ' on.
                If LaActual.OpcióIrpf Or LaActual.OpcióDona182 Or LaActual.OpcióIva Then

                    MsgBox(Trad("Recorda identificar els comptes epecials (IVA, IRPF..) un cop donats d'alta al pla de comptes{ES}Recuerde identificar las cuentas epeciales (IVA, IRPF...) una vez dados de alta en el plan de cuentas", "", False))
                End If
                MsgBox(Trad(6130.001, "Procés de creació finalitzat.", False) + fCR(2) + Trad(6130.002, "Esteu sobre la nova comptabilitat", False) + " : " + LaActual.Nom)
            Else
                MsgBox(Trad(6130.001, "Procés de creació finalitzat.", False) + fCR(2) + Trad(6130.003, "No s'ha pogut entrar a la nova comptabilitat", False) + " : " + LaActual.Nom)
            End If

            'sortir
            Me.Close()

        Catch ex As Exception
            ' The message includes xPas, the step that failed. The wait cursor set before the
            ' writes is cleared here.
            MsgBox(Me.Name + " " + System.Reflection.MethodBase.GetCurrentMethod.Name + " " + xPas + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "BTN.- CANCEL·LAR"
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click


        ' The form closes only after the user confirms.
        If MsgBox(Trad(3.001, "Voleu cancel·lar?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Me.Close()


    End Sub
#End Region

#Region "BTN.- TRIA CARPETA"

    Private Sub BtnTriaCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCarpeta.Click

        Try
            With FolderBrowserDialog1


                .RootFolder = System.Environment.SpecialFolder.MyComputer
                If txtNovaCarpeta.Text = "" Then
                    ' The dialog opens on the folder typed in the box, or on the program folder
                    ' when the box is empty.
                    .SelectedPath = Application.StartupPath
                Else
                    .SelectedPath = txtNovaCarpeta.Text
                End If

                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    txtNovaCarpeta.Text = .SelectedPath

                End If
            End With


        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodBase.GetCurrentMethod.Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub
#End Region

#Region "COMBO.- DATA"
    Private Sub comboMesos_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboMesos.SelectedValueChanged

        ' Any change of start month recomputes the end month and the end year.
        xMesos(False)

    End Sub

#End Region

#Region "TXT.- QUANTS NIVELLS - NIVELLS - CHK COSTOS"
    Private Sub txtQuantsNivells_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantsNivells.KeyPress

        ' Only the digits 2 to 5 are accepted as a count of account levels. Enter and Escape just
        ' move the focus on.
        Select Case e.KeyChar
            Case "2", "3", "4", "5"
                mQuantsNivells = Val(e.KeyChar)
                Dim xNum As String = ""
                Dim ctlX As Object
                For Each ctlX In Controls
                    ' Only grpComptes is searched. This matters because the txtNivellsCostos names
                    ' also begin with "txtNivells".
                    If ctlX.name = "grpComptes" Then
                        Dim ctlY As Object
                        For Each ctlY In ctlX.Controls
                            If Microsoft.VisualBasic.Left(ctlY.name, 10) = "txtNivells" Then
                                ' The level number is the last character of the control name, so
                                ' this works only for single-digit suffixes.
                                xNum = Microsoft.VisualBasic.Right(ctlY.name, 1)
                                If Val(xNum) <= mQuantsNivells Then
                                    ctlY.BackColor = System.Drawing.Color.White
                                    ctlY.Enabled = True
                                Else
                                    ctlY.BackColor = System.Drawing.Color.GhostWhite
                                    ctlY.Enabled = False
                                    ' Disabled boxes are cleared so that the concatenation in
                                    ' BtnAcceptar leaves them out.
                                    ctlY.text = ""
                                End If
                            End If
                        Next
                    End If
                Next
                ' After a valid count, Tab moves the focus to the next field.
                SendKeys.Send("{TAB}")

            Case Chr(13), Chr(27)
                e.Handled = True
                SendKeys.Send("{TAB}")

            Case Else
                ' Any other key sends the current count back as keystrokes.
                SendKeys.Send(CStr(mQuantsNivells))

        End Select

        ' In every case the box is rewritten with the last accepted count.
        txtQuantsNivells.Text = CStr(mQuantsNivells)
    End Sub

    Private Sub txtQuantsNivellsCostos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuantsNivellsCostos.KeyPress

        Select Case e.KeyChar
            ' Same scheme as the account levels, applied to grpCentres with 1 to 4 allowed. The
            ' 16-character prefix matches only the cost-centre boxes.
            Case "1", "2", "3", "4"
                mQuantsNivellsCostos = Val(e.KeyChar)
                Dim xNum As String = ""
                Dim ctlX As Object
                For Each ctlX In Controls
                    If ctlX.name = "grpCentres" Then
                        Dim ctlY As Object
                        For Each ctlY In ctlX.Controls
                            If Microsoft.VisualBasic.Left(ctlY.name, 16) = "txtNivellsCostos" Then
                                xNum = Microsoft.VisualBasic.Right(ctlY.name, 1)
                                If Val(xNum) <= mQuantsNivellsCostos Then
                                    ctlY.BackColor = System.Drawing.Color.White
                                    ctlY.Enabled = True
                                Else
                                    ctlY.BackColor = System.Drawing.Color.GhostWhite
                                    ctlY.Enabled = False
                                    ctlY.text = ""
                                End If
                            End If
                        Next
                    End If
                Next
                SendKeys.Send("{TAB}")

            Case Chr(13), Chr(27)
                e.Handled = True
                SendKeys.Send("{TAB}")

            Case Else
                SendKeys.Send(CStr(mQuantsNivellsCostos))

        End Select

        txtQuantsNivellsCostos.Text = CStr(mQuantsNivellsCostos)
    End Sub


    Private Sub txtQuantsNivells_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantsNivells.GotFocus

        ' Selecting the single character lets the next key press replace it.
        txtQuantsNivells.SelectionStart = 0
        txtQuantsNivells.SelectionLength = 1
    End Sub

    Private Sub ChkCostos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCostos.CheckedChanged

        ' Visibility is flipped rather than copied from Checked, so the group follows the box only
        ' if both start in step.
        grpCentres.Visible = Not grpCentres.Visible

    End Sub

    Private Sub txtQuantsNivellsCostos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantsNivellsCostos.GotFocus

        txtQuantsNivellsCostos.SelectionStart = 0
        txtQuantsNivellsCostos.SelectionLength = 1
    End Sub

#End Region

#Region "TXT.- NIVELLS Descripció del nuero que hom posi, els seus valors PGC, el tag i l'increment. 1,7,9 / NO  6,7,8 / 5,6,7,8,9"

    ''' <summary>
    ''' Returns the text a level box should hold. A digit from 1 to 9 is returned as typed; any
    ''' other key returns the default xNum. Tab is sent after a digit, Enter or Escape, and other
    ''' keys send the default as keystrokes.
    ''' </summary>
    Private Function xKeyPressNum(ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal xNum As Integer) As String


        xKeyPressNum = CStr(xNum)

        Select Case e.KeyChar
            Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                xKeyPressNum = e.KeyChar
                SendKeys.Send("{TAB}")

            ' Enter or Escape leaves the default as the result, so the box is reset to its default
            ' rather than kept.
            Case Chr(13), Chr(27)
                e.Handled = True
                SendKeys.Send("{TAB}")

            Case Else
                SendKeys.Send(CStr(xNum))

        End Select

    End Function


    Private Sub txtNivells1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivells1.KeyPress
        ' The default widths are 2, 3, 4, 7 and 9 for account levels 1 to 5, and 2, 4, 7 and 9 for
        ' cost-centre levels 1 to 4.
        txtNivells1.Text = xKeyPressNum(e, 2)
    End Sub
    Private Sub txtNivells2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivells2.KeyPress
        txtNivells2.Text = xKeyPressNum(e, 3)
    End Sub
    Private Sub txtNivells3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivells3.KeyPress
        txtNivells3.Text = xKeyPressNum(e, 4)
    End Sub
    Private Sub txtNivells4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivells4.KeyPress

        txtNivells4.Text = xKeyPressNum(e, 7)
    End Sub
    Private Sub txtNivells5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivells5.KeyPress

        txtNivells5.Text = xKeyPressNum(e, 9)
    End Sub


    Private Sub txtNivellsCostos1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivellsCostos1.KeyPress
        txtNivellsCostos1.Text = xKeyPressNum(e, 2)
    End Sub
    Private Sub txtNivellsCostos2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivellsCostos2.KeyPress

        txtNivellsCostos2.Text = xKeyPressNum(e, 4)
    End Sub
    Private Sub txtNivellsCostos3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivellsCostos3.KeyPress

        txtNivellsCostos3.Text = xKeyPressNum(e, 7)
    End Sub
    Private Sub ChkIva_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIva.CheckedChanged

        ' SII can be chosen only together with IVA. Unchecking IVA also clears SII.
        If chkIva.Checked Then
            chkSII.Enabled = True
        Else
            chkSII.Checked = False
            chkSII.Enabled = False
        End If

    End Sub

    Private Sub txtNivellsCostos4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNivellsCostos4.KeyPress

        txtNivellsCostos4.Text = xKeyPressNum(e, 9)
    End Sub

#End Region

#Region "TXT NOU FITXER"


    Private Sub txtNouFitxer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNouFitxer.LostFocus
        ' A name that ComprovarNomArxiu rejects is cleared, and the focus returns to the box.
        If ComprovarNomArxiu(txtNouFitxer.Text) = False Then
            'NO POT TENIR CARACTERS ESPECIALS
            txtNouFitxer.Text = ""
            txtNouFitxer.Focus()
        End If

        If Len(txtNouFitxer.Text) > 0 Then
            ' The extension check ignores case, so "Empresa" becomes "Empresa.mdb" while
            ' "Empresa.MDB" stays as typed.
            If UCase(Microsoft.VisualBasic.Right(txtNouFitxer.Text, 4)) <> ".MDB" Then txtNouFitxer.Text = txtNouFitxer.Text + ".mdb" : txtNouFitxer.Focus()
        End If


    End Sub

#End Region

End Class
