''' <summary>
''' Creates a new accounting database file from the one loaded in LaActual, in one of three modes
''' chosen by option buttons. The first mode builds a fresh file from the pbGwModCamí template and
''' copies the chart of accounts and related tables into it. The second makes a straight file copy.
''' The third builds a template-based file whose accounts are cut to a chosen digit length and whose
''' entries are either summarised per period or copied. The Load handler fills mMesos and proposes
''' months, years and levels from LaActual, and xMesos keeps the end month and year in step with the
''' chosen start. BtnAcceptar_Click does the whole creation in one pass, then unloads LaActual,
''' loads the new file into it, refreshes the main menu and logo forms, and closes this form.
''' </summary>
Public Class frmComptabilitatCrearPlena
    ''' <summary>
    ''' Month-name array for the current language, set in the Load handler and searched by xMesos
    ''' and BtnAcceptar_Click; its positions line up with the items of comboMesos.
    ''' </summary>
    Dim mMesos() As String

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        ' The form closes without creating anything only when the user answers Yes; the
        ' FormClosing handler still saves the form's bounds.
        If MsgBox(Trad(3.001, "Voleu cancel·lar?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Me.Close()

    End Sub

    Private Sub FrmComptabilitatCrearPlena_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Position and size are read by form name through the FormSetting helpers, which get
            ' three numbers each. The top-left is passed three quarters of pbYmax and pbXmax and
            ' the size gets the full values; FormSettingsDesar writes them back on closing.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)

            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            ' Trad is called with True on the design-time title and, when Tag is set, again with
            ' False; the title keeps the result of the second call.
            Me.Text = Trad(Me.Tag, Me.Text, True) 'traduir Títol del formulari
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)   'posar Títol del formulari
            Dim CtlMenu As Object
            'per a tots els controls amb tag, traduir
            For Each CtlMenu In Me.Controls
                ' Only top-level controls, and the direct children of top-level controls whose
                ' name starts with "grp", are relabelled here; controls nested deeper keep their
                ' designer text.
                If CtlMenu.tag <> "" Then CtlMenu.text = Trad(CtlMenu.tag, CtlMenu.text, False)

                ' The name test is case-insensitive through LCase$, so "GrpX" also counts as a
                ' group.
                If LCase$(Microsoft.VisualBasic.Left(CtlMenu.name, 3)) = "grp" Then
                    Dim CtlGrup As Object
                    For Each CtlGrup In CtlMenu.Controls
                        If CtlGrup.tag <> "" Then CtlGrup.text = Trad(CtlGrup.tag, CtlGrup.text, False)
                    Next
                End If

            Next

            'per als mesos
            Select Case pbIdiomaActual

                ' "CA" and "AN" share the Catalan names, and any code not listed falls through to
                ' pbMesosES. Each branch adds twelve names and points mMesos at the same array, so
                ' index n in the combo and in mMesos name the same month.
                Case "CA", "AN"        ' català
                    Dim n As Integer
                    For n = 0 To 11
                        comboMesos.Items.Add(pbMesosCA(n))
                    Next
                    mMesos = pbMesosCA
                Case "EN"  ' anglès
                    Dim n As Integer
                    For n = 0 To 11
                        comboMesos.Items.Add(pbMesosEN(n))
                    Next
                    mMesos = pbMesosEN
                Case "FR"  ' francès
                    Dim n As Integer
                    For n = 0 To 11
                        comboMesos.Items.Add(pbMesosFR(n))
                    Next
                    mMesos = pbMesosFR

                Case Else 'per defecte
                    Dim n As Integer
                    For n = 0 To 11
                        comboMesos.Items.Add(pbMesosES(n))
                    Next
                    mMesos = pbMesosES
            End Select

            ' Month() is 1-based and the arrays are 0-based: a DataInici in April gives Month 4
            ' and so mMesos(3).
            comboMesos.Text = mMesos(DateAndTime.Month(LaActual.DataInici) - 1)
            txtMesFi.Text = mMesos(DateAndTime.Month(LaActual.DataFi) - 1)


            ' The start year comes from LaActual.AnyInici while the end year is taken from DataFi,
            ' so a year that starts mid-year shows two different years.
            txtAnyInicial.Text = LaActual.AnyInici
            txtAnyFi.Text = DateAndTime.Year(LaActual.DataFi)


            ' The destination folder defaults to the current file's folder; lblUbicacióActual
            ' keeps that original value while the text box can be changed.
            txtNovaCarpeta.Text = LaActual.CarpetaUbicació
            lblUbicacióActual.Text = txtNovaCarpeta.Text

            lblArxiuActual.Text = LaActual.NomArxiu

            lblNomActual.Text = LaActual.Nom

            ' IIf turns OpcióCostos into a plain Boolean for the check box, which is shown only in
            ' the chart-of-accounts mode.
            chkCostos.Checked = IIf(LaActual.OpcióCostos, True, False)

            'per als Nivells
            Dim pNivellsQuants As Integer = LaActual.NivellsQuants
            ' pNivellN(0) to pNivellN(5) hold the digit lengths shown on the optNivell buttons;
            ' element 6 is set to 0.
            Dim pNivellN(6) As Integer
            Dim pNivell0, pNivell1, pNivell2, pNivell3, pNivell4, pNivell5 As Integer
            ' Nivells(0) is tested against "2" below, and elements 1 to 6 are the level values
            ' copied into pNivell0 to pNivell5.
            pNivell0 = LaActual.Nivells.GetValue(1)
            pNivell1 = LaActual.Nivells.GetValue(2)
            pNivell2 = LaActual.Nivells.GetValue(3)
            pNivell3 = LaActual.Nivells.GetValue(4)
            pNivell4 = LaActual.Nivells.GetValue(5)
            pNivell5 = LaActual.Nivells.GetValue(6)

            ' When Nivells(0) is "2", the level count drops by one before the buttons are shown
            ' and the six lengths are copied into pNivellN; otherwise pNivellN keeps its default
            ' zeros.
            If LaActual.Nivells(0) = "2" Then ' És Lliure
                pNivellsQuants -= 1

                pNivellN(0) = pNivell0
                pNivellN(1) = pNivell1
                pNivellN(2) = pNivell2
                pNivellN(3) = pNivell3
                pNivellN(4) = pNivell4
                pNivellN(5) = pNivell5
                pNivellN(6) = 0

            End If

            Dim pIndex As String = ""
            Dim Ctl As Object
            ' Walks Me.Controls to grpOpcions, then grpNivells, then the optNivell buttons, so it
            ' finds the buttons only while they sit at exactly that nesting.
            For Each Ctl In Me.Controls

                If Ctl.name = "grpOpcions" Then

                    Dim CtlGrup2 As Object
                    For Each CtlGrup2 In Ctl.Controls

                        If CtlGrup2.name = "grpNivells" Then
                            Dim CtlGrup3 As Object
                            For Each CtlGrup3 In CtlGrup2.Controls
                                If Microsoft.VisualBasic.Left(CtlGrup3.name, 9) = "optNivell" Then
                                    ' The button's number is the last character of its name:
                                    ' optNivell3 gives "3". With pNivellsQuants 3, optNivell1 to
                                    ' optNivell3 are shown with the labels pNivellN(0) to
                                    ' pNivellN(2), and optNivell4 and above are hidden. A
                                    ' two-digit suffix would be read as its last digit only.
                                    pIndex = Microsoft.VisualBasic.Right(CtlGrup3.name, 1)
                                    If Val(pIndex) <= pNivellsQuants Then
                                        CtlGrup3.visible = True
                                        CtlGrup3.text = pNivellN(pIndex - 1)
                                    Else
                                        CtlGrup3.visible = False
                                    End If
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            ' Clears the progress text. BtnAcceptar_Click writes each step here and calls Refresh
            ' so the text paints while the long work runs on the UI thread.
            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmComptabilitatCrearPlena_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the current bounds under this form's name, the same key the Load handler uses
            ' to read them back.
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtAnyInicial_LostFocus(sender As Object, e As EventArgs) Handles txtAnyInicial.LostFocus
        ' Leaving the start-year box recomputes the end month and year, so txtAnyFi follows the
        ' new year.
        xMesos(False)
    End Sub
    ''' <summary>
    ''' Derives the end of the fiscal year from the start month in comboMesos and the year in
    ''' txtAnyInicial.
    ''' </summary>
    Private Sub xMesos(Cancel As Boolean)
        Try
            ' AScan searches mMesos for the combo text. The cases below treat its result as a
            ' zero-based position in the array and reject anything outside 0 to 11.
            Dim pMes As Integer = AScan(mMesos, comboMesos.Text, True)
            Select Case pMes
                ' Any start other than the first month makes the year end one month earlier in the
                ' following year. For example, pMes 3 (the fourth name) with start year 2023 gives
                ' mMesos(2) and end year 2024. CDbl fails on a non-numeric year, and the Catch
                ' below shows the error.
                Case 1 To 11

                    txtMesFi.Text = mMesos(pMes - 1)

                    txtAnyFi.Text = CDbl(Me.txtAnyInicial.Text) + 1

                ' Starting on the first month means a calendar year, which ends at mMesos(11) in
                ' the same year.
                Case 0

                    txtMesFi.Text = mMesos(11)
                    txtAnyFi.Text = txtAnyInicial.Text


                Case Else

                    ' Reached when the combo text is not found in mMesos, for example a month
                    ' typed by hand.
                    MsgBox(Trad(8.025, "mes incorrecte", False), MsgBoxStyle.OkOnly)

                    Cancel = True
            End Select
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnTriaCarpeta_Click(sender As Object, e As EventArgs) Handles btnTriaCarpeta.Click
        Try
            ' ol refers to the designer's dialog component, so setting it to Nothing at the end
            ' only drops the local reference, not the component.
            Dim ol As FolderBrowserDialog = FolderBrowserDialog1

            ' The dialog opens at the typed folder or, when that is empty, at LaActual.Camí.
            If txtNovaCarpeta.Text = "" Then
                ol.SelectedPath = LaActual.Camí
            Else
                ol.SelectedPath = txtNovaCarpeta.Text
            End If

            ol.ShowDialog()

            ' SelectedPath is copied back whether the user confirms or cancels; after a cancel it
            ' still holds the start path set above.
            If ol.SelectedPath <> "" Then
                txtNovaCarpeta.Text = ol.SelectedPath
            End If

            ol = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub comboMesos_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboMesos.SelectedValueChanged
        ' Picking a start month recomputes the end month and year at once.
        xMesos(False)
    End Sub

    Private Sub txtNouFitxer_LostFocus(sender As Object, e As EventArgs) Handles txtNouFitxer.LostFocus

        ' A name rejected by ComprovarNomArxiu is cleared and focus returns to the box; the empty
        ' name then skips the extension step.
        If ComprovarNomArxiu(txtNouFitxer.Text) = False Then
            txtNouFitxer.Text = ""
            txtNouFitxer.Focus()
        End If

        If Len(txtNouFitxer.Text) > 0 Then
            ' The extension test is case-insensitive: "Empresa" becomes "Empresa.mdb", while
            ' "Empresa.MDB" is left as typed.
            If UCase$(Microsoft.VisualBasic.Right$(txtNouFitxer.Text, 4)) <> ".MDB" Then
                txtNouFitxer.Text = txtNouFitxer.Text & ".mdb"
                txtNouFitxer.Focus()
            End If
        End If
    End Sub

    Private Sub Opt3dig_CheckedChanged(sender As Object, e As EventArgs) Handles opt3dig.CheckedChanged
        ' Reduced-digit mode uses the level buttons and the one-entry-per-month option, but not
        ' the fiscal-year fields or the cost option.
        grpExercici.Visible = False
        grpNivells.Visible = True
        chkUnAssPerMes.Visible = True
        chkCostos.Visible = False
    End Sub

    Private Sub OptTot_CheckedChanged(sender As Object, e As EventArgs) Handles optTot.CheckedChanged
        ' Full-copy mode duplicates the file as it is, so none of the option groups apply.
        grpExercici.Visible = False
        grpNivells.Visible = False
        chkCostos.Visible = False
        chkUnAssPerMes.Visible = False
    End Sub

    Private Sub OptPladeComptes_CheckedChanged(sender As Object, e As EventArgs) Handles optPladeComptes.CheckedChanged
        ' Chart-of-accounts mode uses the fiscal-year fields; the cost-centre box is offered only
        ' when the current accounting has that option.
        grpExercici.Visible = True
        grpNivells.Visible = False
        chkCostos.Visible = LaActual.OpcióCostos
        chkUnAssPerMes.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the creation chosen by the option buttons. The three mode blocks are tested one after
    ''' another, then the new file is loaded into LaActual in place of the current one.
    ''' </summary>
    Private Sub BtnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try
            ' A blank company name or file name stops here, with focus on the missing field and
            ' nothing written.
            If Len(Trim(txtNomEmpresa.Text)) = 0 Then
                txtNomEmpresa.Focus()
                Exit Sub
            End If


            If Len(Trim(txtNouFitxer.Text)) = 0 Then
                txtNouFitxer.Focus()
                Exit Sub
            End If

            ' Full path of the new file; it is compared with LaActual.Camí as a string, ignoring
            ' case.
            Dim pFitxerNom As String = IO.Path.Combine(Trim(txtNovaCarpeta.Text), Trim(txtNouFitxer.Text))

            If IO.File.Exists(pFitxerNom) Then
                ' Refuses to overwrite the open file, since every mode below reads from it.
                If String.Equals(pFitxerNom, LaActual.Camí, StringComparison.OrdinalIgnoreCase) Then
                    MsgBox(Trad(6120.001, "Atenció, aquesta és la comptabilitat que teniu oberta actualment.", False) & fCR(2) & Trad(6120.002, "No es pot sobreescriure", False))
                    txtNouFitxer.Focus()
                    Exit Sub
                End If

                ToolStripProcesEnCurs.Text = Trad("Eliminar anterior", "", False)
                StatusStrip1.Refresh()

                ' Any other existing file is deleted only after the user agrees; a failed delete
                ' or a No answer ends the click with nothing created.
                If MsgBox(Trad(4405, "Aquest arxiu ja existeix. Es pot sobreescriure ? ", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        IO.File.Delete(pFitxerNom)
                    Catch ex As Exception
                        MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & " " & "Eliminar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
                        Cursor = Cursors.Default
                        Exit Sub
                    End Try

                Else
                    Exit Sub
                End If
            End If

            ' The wait cursor stays until the new file is loaded or a Catch restores it.
            Cursor = Cursors.WaitCursor

            'si la nova és de plen de comptes

            If optPladeComptes.Checked Then

                ToolStripProcesEnCurs.Text = Trad("Copiar buida{ES}Copiando vacía", "", False)
                StatusStrip1.Refresh()

                ' Starts from the template at pbGwModCamí. File.Copy throws if the target already
                ' exists, which the delete above rules out once the user has agreed.
                IO.File.Copy(pbGwModCamí, pFitxerNom)

                ' LaNova is a separate clsGwComptabilitat object for the target file, and it is
                ' emptied before loading.
                LaNova = New clsGwComptabilitat()

                LaNova.Buidar()

                ToolStripProcesEnCurs.Text = Trad("Obrir Nova{ES}Abrir nueva", "", False)
                StatusStrip1.Refresh()


                ' LaActual.PasswordMDB is saved before LaNova.Carregar and written back after it,
                ' so the current accounting keeps the value it had before this step.
                Dim pPassword2 = LaActual.PasswordMDB

                LaNova.Carregar(pFitxerNom, False, False, True, "")

                LaActual.PasswordMDB = pPassword2
                'escriure la DadesGenerals

                ToolStripProcesEnCurs.Text = Trad(6410.001, "Dades Generals", False)
                StatusStrip1.Refresh()

                ' Each EscrDadGen call stores one key/value pair in LaNova's DadesGenerals table
                ' (columns DadClau and DadValor). Values come from the form (start year, company
                ' name, cost option) or from LaActual through LlegirClau, or are fixed:
                ' consolidation and read-only are off, euro is on, and tax ID, fiscal name and
                ' office are blank.
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadAnyInicial", Trim(txtAnyInicial.Text), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadCentreCost", LaActual.LlegirClau("DadCentreCost", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadConsolidació", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapB", LaActual.LlegirClau("DadDrowssapB", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapC", LaActual.LlegirClau("DadDrowssapC", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapE", LaActual.LlegirClau("DadDrowssapE", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapI", LaActual.LlegirClau("DadDrowssapI", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadEuro", True, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadIdioma", LaActual.LlegirClau("DadIdioma", Nothing), LaNova, False)
                ' The start month is stored as a 1-based number, AScan's position plus one, so
                ' April at position 3 is saved as 4.
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadMesInicial", AScan(mMesos, comboMesos.Text, False) + 1, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNIF", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivells", LaActual.LlegirClau("DadNivells", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivellsCostos", LaActual.LlegirClau("DadNivellsCostos", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomEmpresa", Trim(txtNomEmpresa.Text), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomFiscal", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOficina", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCarCli", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCost", chkCostos.Checked, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDivi", LaActual.LlegirClau("DadOpDivi", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIrpf", LaActual.LlegirClau("DadOpIrpf", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDona182", LaActual.LlegirClau("DadOpDona182", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIva", LaActual.LlegirClau("DadOpIva", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpSII", LaActual.LlegirClau("DadOpSII", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpMultiDiari", LaActual.LlegirClau("DadOpMultiDiari", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpNomésConsulta", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpRecents", LaActual.LlegirClau("DadOpRecents", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenCli", LaActual.LlegirClau("DadOpVenCli", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenPro", LaActual.LlegirClau("DadOpVenPro", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadPGC", LaActual.LlegirClau("DadPGC", Nothing), LaNova, False)

                'copiar el pla de comptes

                ToolStripProcesEnCurs.Text = Trad(6410.002, "Pla de Comptes", False)
                StatusStrip1.Refresh()

                ' CopiarTaula copies a whole table into LaNova from the file at LaActual.Camí,
                ' opened with its password. This mode always copies the accounts, special accounts
                ' and both balance-structure tables.
                LaNova.CopiarTaula("Comptes", LaActual.Camí, LaActual.PasswordMDB, Nothing)

                ToolStripProcesEnCurs.Text = Trad(1058.501, "Assignació de Comptes especials", False)
                StatusStrip1.Refresh()

                LaNova.CopiarTaula("Excepcionals", LaActual.Camí, LaActual.PasswordMDB, Nothing)

                ToolStripProcesEnCurs.Text = Trad(6410.003, "Estructures de Balanç", False)
                StatusStrip1.Refresh()

                LaNova.CopiarTaula("EstruBalCap", LaActual.Camí, LaActual.PasswordMDB, Nothing)
                LaNova.CopiarTaula("EstruBalDet", LaActual.Camí, LaActual.PasswordMDB, Nothing)


                'copiar centres de cost
                If chkCostos.Checked Then


                    ' Cost centres and their balance structures are copied only when the box is
                    ' ticked, matching the DadOpCost value written above.
                    ToolStripProcesEnCurs.Text = Trad(6410.004, "Centres de Cost", False)
                    StatusStrip1.Refresh()


                    LaNova.CopiarTaula("Centres", LaActual.Camí, LaActual.PasswordMDB, Nothing)

                    ToolStripProcesEnCurs.Text = Trad(6410.005, "Estructures de Balanç de Costos", False)
                    StatusStrip1.Refresh()


                    LaNova.CopiarTaula("EstruBalCapC", LaActual.Camí, LaActual.PasswordMDB, Nothing)
                    LaNova.CopiarTaula("EstruBalDetC", LaActual.Camí, LaActual.PasswordMDB, Nothing)

                End If

                ' LaNova is emptied once its tables are written; the file is loaded again into
                ' LaActual at the end.
                LaNova.Buidar()


            End If

            ' Full copy duplicates the current file byte for byte, so its data, settings and any
            ' database password come along unchanged.
            If optTot.Checked Then


                ToolStripProcesEnCurs.Text = Trad("Copiar plena", "", False)
                StatusStrip1.Refresh()

                Dim pFitxerOrigen As String

                pFitxerOrigen = LaActual.Camí
                IO.File.Copy(pFitxerOrigen, pFitxerNom)


            End If


            ' Reduced-digit mode builds the file from the template and copies accounts no longer
            ' than the chosen digit count. It then writes either one summary entry per period or
            ' every entry with its account codes cut to that length.
            If opt3dig.Checked Then

                Dim pNivells As String = ""
                For Each Ctl As Object In Me.Controls
                    If Ctl.name = "grpOpcions" Then

                        For Each CtlGrup2 As Object In Ctl.Controls
                            If CtlGrup2.name = "grpNivells" Then

                                For Each CtlGrup3 As Object In CtlGrup2.Controls
                                    If Microsoft.VisualBasic.Left(CtlGrup3.name, 9) = "optNivell" Then
                                        ' pNivells takes the text of the visible, checked
                                        ' optNivell button, which the Load handler set to a digit
                                        ' length such as "4"; below it is used both inside SQL and
                                        ' as a number.
                                        If CtlGrup3.visible = True Then If CtlGrup3.Checked Then pNivells = CtlGrup3.text
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next

                ToolStripProcesEnCurs.Text = "Copiar a " & pNivells & " díg."
                StatusStrip1.Refresh()


                'primer creem la comptabilitat amb un plan de comptes buit

                IO.File.Copy(pbGwModCamí, pFitxerNom)

                LaNova = New clsGwComptabilitat()

                LaNova.Buidar()

                ToolStripProcesEnCurs.Text = Trad("Obrir Nova{ES}Abrir nueva", "", False)
                StatusStrip1.Refresh()

                Dim pPassword2 = LaActual.PasswordMDB

                LaNova.Carregar(pFitxerNom, False, False, True, "")

                ' Unlike the chart-of-accounts mode, LaNova takes its level count and level
                ' lengths directly from LaActual.
                LaNova.NivellsQuants = LaActual.NivellsQuants
                LaNova.Nivells = LaActual.Nivells
                LaActual.PasswordMDB = pPassword2


                'escriure la DadesGenerals

                ToolStripProcesEnCurs.Text = Trad(6410.001, "Dades Generals", False)
                StatusStrip1.Refresh()
                ' Most options are written as off or blank here. DadEuro, DadIdioma,
                ' DadMesInicial, DadNivells and the DadDrowssap keys are carried over from
                ' LaActual.
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadAnyInicial", Trim(txtAnyInicial.Text), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadCentreCost", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadConsolidació", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapB", LaActual.LlegirClau("DadDrowssapB", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapC", LaActual.LlegirClau("DadDrowssapC", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapE", LaActual.LlegirClau("DadDrowssapE", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadDrowssapI", LaActual.LlegirClau("DadDrowssapI", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadEuro", LaActual.LlegirClau("DadEuro", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadIdioma", LaActual.LlegirClau("DadIdioma", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadMesInicial", LaActual.LlegirClau("DadMesInicial", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNIF", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivells", LaActual.LlegirClau("DadNivells", Nothing), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNivellsCostos", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomEmpresa", Trim(txtNomEmpresa.Text), LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadNomFiscal", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOficina", "", LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCarCli", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpCost", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDivi", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIrpf", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpDona182", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpIva", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpSII", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpMultiDiari", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpNomésConsulta", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpRecents", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenCli", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadOpVenPro", False, LaNova, False)
                EscrDadGen("DadesGenerals", "DadClau", "DadValor", "DadPGC", False, LaNova, False)

                Dim pMissatge As String = Trad(6410.002, "Pla de Comptes", False)
                ToolStripProcesEnCurs.Text = pMissatge
                StatusStrip1.Refresh()

                'copiar el pla de comptes, però només els nivells inferiors o iguals
                Dim pMessErr As String = ""

                ' This read-only connection to the current file stays open for both the account
                ' step and the entry step, and is closed on each exit path of this block.
                Dim pcnxRO As OleDb.OleDbConnection
                pcnxRO = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                pcnxRO.Open()

                Dim cnxNova As OleDb.OleDbConnection = Nothing

                Dim oleDbDataTable As DataTable

                Try

                    ' Keeps accounts whose code has at most pNivells characters. With pNivells
                    ' "4", codes 43, 430 and 4300 are copied and 43000001 is not.
                    Dim mstrSql As String = "Select * from Comptes Where len(ComCodi)<=" & pNivells & " Order by ComCodi"
                    Dim oleDbDataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(mstrSql, pcnxRO)
                    oleDbDataTable = New DataTable()
                    oleDbDataAdapter.Fill(oleDbDataTable)
                    Dim dataRow As DataRow

                    ' The target connection is opened only when there is something to copy;
                    ' cnxNova mirrors it so the Catch can dispose it.
                    If oleDbDataTable.Rows.Count > 0 Then

                        Dim cnx As OleDb.OleDbConnection
                        cnx = New OleDb.OleDbConnection(LaNova.CadenaConnexió)
                        cnxNova = cnx
                        cnx.Open()

                        For Each dataRow In oleDbDataTable.Rows

                            ToolStripProcesEnCurs.Text = pMissatge & " " & dataRow("ComCodi")
                            StatusStrip1.Refresh()

                            ' Values are placed into the SQL text through aSqlString, aSqlPunt and
                            ' aSqlBoolean; the & "" on text columns first turns a DBNull into an
                            ' empty string.
                            Dim sqlUpdate As String = "INSERT INTO Comptes (ComCodi, ComDescripció, ComDeure00, ComDeure01, ComDeure02, ComDeure03, ComDeure04, ComDeure05, ComDeure06, ComDeure07, ComDeure08, ComDeure09, ComDeure10, ComDeure11, ComDeure12, ComDeure13, ComHaver00, ComHaver01, ComHaver02, ComHaver03, ComHaver04, ComHaver05, ComHaver06, ComHaver07, ComHaver08, ComHaver09, ComHaver10, ComHaver11, ComHaver12, ComHaver13, ComNif, ComCostos, ComObservacions) VALUES (" & aSqlString(dataRow("ComCodi"), False) & ", " & aSqlString(dataRow("ComDescripció") & "", False) & ", " & aSqlPunt(dataRow("ComDeure00")) & ", " & aSqlPunt(dataRow("ComDeure01")) & ", " & aSqlPunt(dataRow("ComDeure02")) & ", " & aSqlPunt(dataRow("ComDeure03")) & ", " & aSqlPunt(dataRow("ComDeure04")) & ", " & aSqlPunt(dataRow("ComDeure05")) & ", " & aSqlPunt(dataRow("ComDeure06")) & ", " & aSqlPunt(dataRow("ComDeure07")) & ", " & aSqlPunt(dataRow("ComDeure08")) & ", " & aSqlPunt(dataRow("ComDeure09")) & ", " & aSqlPunt(dataRow("ComDeure10")) & ", " & aSqlPunt(dataRow("ComDeure11")) & ", " & aSqlPunt(dataRow("ComDeure12")) & ", " & aSqlPunt(dataRow("ComDeure13")) & ", " & aSqlPunt(dataRow("ComHaver00")) & ", " & aSqlPunt(dataRow("ComHaver01")) & ", " & aSqlPunt(dataRow("ComHaver02")) & ", " & aSqlPunt(dataRow("ComHaver03")) & ", " & aSqlPunt(dataRow("ComHaver04")) & ", " & aSqlPunt(dataRow("ComHaver05")) & ", " & aSqlPunt(dataRow("ComHaver06")) & ", " & aSqlPunt(dataRow("ComHaver07")) & ", " & aSqlPunt(dataRow("ComHaver08")) & ", " & aSqlPunt(dataRow("ComHaver09")) & ", " & aSqlPunt(dataRow("ComHaver10")) & ", " & aSqlPunt(dataRow("ComHaver11")) & ", " & aSqlPunt(dataRow("ComHaver12")) & ", " & aSqlPunt(dataRow("ComHaver13")) & ", " & aSqlString(dataRow("ComNif") & "", False) & ", " & aSqlBoolean(dataRow("ComCostos")) & ", " & aSqlString(dataRow("ComObservacions") & "", False) & ")"
                            Dim sqlCmd1 As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlUpdate, cnx)
                            Dim NumRegistres As Long = sqlCmd1.ExecuteNonQuery()

                            ' A row that does not report exactly one insert adds " *" and its code
                            ' to pMessErr, and all failures are shown in one message after the
                            ' loop, e.g. " *430 *4300".
                            If NumRegistres <> 1 Then pMessErr &= " *" & dataRow("ComCodi")

                        Next

                        cnx.Close()
                        cnx.Dispose()

                        If pMessErr <> "" Then MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant el/s compte/s {ES}Error creando la/s cuenta/s ", "", False) & pMessErr, MsgBoxStyle.Exclamation)

                    End If

                    oleDbDataTable.Dispose()
                    oleDbDataAdapter.Dispose()
                Catch ex As Exception
                    ' On failure the open connections are released and the click ends, leaving the
                    ' partly built file on disk and LaActual still loaded.
                    MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Copiar Comptes" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
                    If cnxNova IsNot Nothing Then cnxNova.Dispose()
                    pcnxRO.Close()
                    pcnxRO.Dispose()
                    Cursor = Cursors.Default
                    Exit Sub
                End Try

                ToolStripProcesEnCurs.Text = Trad(6410.006, "Assentaments", False)
                StatusStrip1.Refresh()



                ' Entries are written to the new file through a fresh connection; the per-month
                ' option chooses between summary entries and a full copy.
                Try
                    Dim cnx As OleDb.OleDbConnection
                    cnx = New OleDb.OleDbConnection(LaNova.CadenaConnexió)
                    cnxNova = cnx
                    cnx.Open()

                    Dim mstrSql As String
                    Dim sqlUpdate As String
                    Dim sqlCmd1 As OleDb.OleDbCommand
                    Dim NumRegistres As Long
                    Dim mCodi As Integer

                    pMessErr = ""

                    If chkUnAssPerMes.Checked Then

                        ' Builds a filter over the accounts already copied into the new file. For
                        ' each level length from pNivells down to 3, it keeps accounts of exactly
                        ' that length that are not the prefix of any longer account up to
                        ' pNivells. With lengths 3 and 4 and pNivells 4, every 4-digit account
                        ' passes, plus the 3-digit ones with no 4-digit child.
                        mstrSql = "select * from comptes where ("

                        ' pNivells is converted to the loop's Integer start. Step -1 walks the
                        ' lengths downward, and each one is matched against every value in
                        ' LaActual.Nivells.
                        For i As Integer = pNivells To 3 Step -1
                            For i2 As Integer = 0 To LaActual.Nivells.Length - 1
                                If i = LaActual.Nivells.GetValue(i2) Then
                                    If mstrSql <> "select * from comptes where (" Then mstrSql &= " or "
                                    mstrSql &= "(len(comcodi)=" & LaActual.Nivells.GetValue(i2) & " and comcodi not in (select mid$(comcodi,1," & LaActual.Nivells.GetValue(i2) & ") from comptes where len(comcodi)>" & LaActual.Nivells.GetValue(i2) & " and len(comcodi)<=" & pNivells & "))"
                                End If
                            Next

                        Next

                        ' Only accounts with a nonzero debit or credit in at least one of the 14
                        ' columns 00 to 13 get entry lines.
                        mstrSql &= ")And ((comdeure00<>0 Or comhaver00<>0) Or (comdeure01<>0 Or comhaver01<>0) Or (comdeure02<>0 Or comhaver02<>0) Or (comdeure03<>0 Or comhaver03<>0) Or (comdeure04<>0 Or comhaver04<>0) Or (comdeure05<>0 Or comhaver05<>0) Or (comdeure06<>0 Or comhaver06<>0) Or (comdeure07<>0 Or comhaver07<>0) Or (comdeure08<>0 Or comhaver08<>0) Or (comdeure09<>0 Or comhaver09<>0) Or (comdeure10<>0 Or comhaver10<>0) Or (comdeure11<>0 Or comhaver11<>0) Or (comdeure12<>0 Or comhaver12<>0) Or (comdeure13<>0 Or comhaver13<>0))"

                        Dim oleDbDataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(mstrSql, cnx)
                        Dim oleDbDataTable2 As DataTable = New DataTable()
                        oleDbDataAdapter.Fill(oleDbDataTable2)
                        ' Arrays of 15 elements (0 to 14), filled for each account by Load_Deure
                        ' and Load_Haver; indices 0 to 13 are read below.
                        Dim Haver(14) As Double
                        Dim Deure(14) As Double

                        Dim mNumASc As Long = 0


                        Dim mNumDet As Long = 0

                        Dim pCompte0 As New clsGwCompte

                        Dim pTipus As String
                        Dim pData As Date
                        Dim pimport, pImportN As Double
                        'generar els 14 assentaments 0 a 13
                        Dim anyDeb As Integer = 0


                        ' Creates 14 entry headers numbered 1 to 14. Number 1 is dated DataInici
                        ' with type "O", number 14 is dated DataFi with type "T", and the ones
                        ' between take PeriodesDataFi of their period and a blank type.
                        For anyDeb = 0 To 13

                            Select Case anyDeb
                                Case 0
                                    pTipus = "O"
                                    pData = LaActual.DataInici
                                Case 13
                                    pTipus = "T"
                                    pData = LaActual.DataFi
                                Case Else
                                    pTipus = ""
                                    pData = LaActual.PeriodesDataFi(anyDeb)
                            End Select


                            sqlUpdate = "INSERT INTO AssentCap (AscNúmero, AscData, AscTipus, AscDescripció) VALUES (" & anyDeb + 1 & ", " & aSqlDate(pData, True) & ", " & aSqlString(pTipus, False) & ", " & aSqlString("", False) & ")"
                            sqlCmd1 = New OleDb.OleDbCommand(sqlUpdate, cnx)
                            NumRegistres = sqlCmd1.ExecuteNonQuery()
                            If NumRegistres = 1 Then
                            Else
                                ' A header that fails to insert stops the whole creation and
                                ' closes both connections; the file keeps what was written so far.
                                MsgBox(Trad("Error creant la capçalera de l'assentament {ES}Error al crear la cabecera de el asiento ", "", False) & anyDeb + 1, MsgBoxStyle.OkOnly)
                                cnx.Close()
                                cnx.Dispose()
                                pcnxRO.Close()
                                pcnxRO.Dispose()
                                Cursor = Cursors.Default
                                Exit Sub
                            End If

                            'obtenir el valor de Codi
                            mstrSql = "select TOP 1 AscIdCap FROM AssentCap ORDER BY AscIdCap DESC"
                            ' The header id is taken as the highest AscIdCap in AssentCap, and
                            ' this header's detail lines are linked to it through mCodi.
                            sqlCmd1 = New OleDb.OleDbCommand(mstrSql, cnx)
                            mCodi = sqlCmd1.ExecuteScalar

                            ' Line numbers restart at 1 for each header.
                            mNumDet = 0


                            If oleDbDataTable2.Rows.Count > 0 Then

                                For Each dataRow As DataRow In oleDbDataTable2.Rows


                                    ToolStripProcesEnCurs.Text = pMissatge & "    " & LaActual.Periodes(anyDeb) & "   " & dataRow("ComCodi")
                                    StatusStrip1.Refresh()


                                    Load_Deure(Deure, dataRow)
                                    Load_Haver(Haver, dataRow)

                                    ' Deure(n) and Haver(n) are treated as running totals: period
                                    ' 0 takes its value whole, and each later period takes the
                                    ' increase over the one before. With Deure(1) = 500 and
                                    ' Deure(2) = 800, entry 3 gets a debit line of 300; a decrease
                                    ' gives a negative amount.
                                    If anyDeb = 0 Then
                                        pimport = Deure(0)
                                        pImportN = Haver(0)
                                    Else
                                        pimport = Deure(anyDeb) - Deure(anyDeb - 1)
                                        pImportN = Haver(anyDeb) - Haver(anyDeb - 1)


                                    End If

                                    'sub assentament amb el Deure
                                    If pimport <> 0 Then
                                        ' Debit and credit each get their own line only when
                                        ' nonzero, so an account adds zero, one or two lines to a
                                        ' header.
                                        mNumDet += 1

                                        sqlUpdate = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" & mCodi & ", " & mNumDet & ", " & aSqlString(dataRow("ComCodi"), False) & ", " & aSqlString("", False) & ", " & aSqlString("D", False) & ", " & aSqlString(LaActual.Periodes(anyDeb), False) & ", " & aSqlString("", False) & ", " & aSqlPunt(pimport) & ", " & aSqlString("", False) & ", " & 0 & ", " & 0 & ", " & aSqlString("", False) & ", " & False & ")"
                                        sqlCmd1 = New OleDb.OleDbCommand(sqlUpdate, cnx)
                                        NumRegistres = sqlCmd1.ExecuteNonQuery()
                                        If NumRegistres = 1 Then
                                        Else
                                            ' Failures are listed by header id mCodi, not by
                                            ' account.
                                            pMessErr &= " *" & mCodi
                                        End If

                                    End If

                                    'sub assentament amb el haver
                                    If pImportN <> 0 Then
                                        mNumDet += 1

                                        sqlUpdate = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" & mCodi & ", " & mNumDet & ", " & aSqlString(dataRow("ComCodi"), False) & ", " & aSqlString("", False) & ", " & aSqlString("H", False) & ", " & aSqlString(LaActual.Periodes(anyDeb), False) & ", " & aSqlString("", False) & ", " & aSqlPunt(pImportN) & ", " & aSqlString("", False) & ", " & 0 & ", " & 0 & ", " & aSqlString("", False) & ", " & False & ")"
                                        sqlCmd1 = New OleDb.OleDbCommand(sqlUpdate, cnx)
                                        NumRegistres = sqlCmd1.ExecuteNonQuery()
                                        If NumRegistres = 1 Then
                                        Else
                                            pMessErr &= " *" & mCodi
                                        End If
                                    End If
                                Next


                                ' Errors are reported once per header and then cleared, so each
                                ' message lists only that header's failures.
                                If pMessErr <> "" Then
                                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant el/s detall/s del/s assentaments/s {ES}Error creando el/los detalles de el/los asiento/s ", "", False) & pMessErr, MsgBoxStyle.Exclamation)
                                    pMessErr = ""
                                End If


                            End If
                        Next
                    Else

                        ' pNumASc1 starts at -1, so the first row always opens a header; rows come
                        ' sorted by entry number and then line.
                        Dim pNumASc1 As Long = -1

                        ' pbCnsAssCapDet is query text run against the source file through pcnxRO.
                        ' Its rows carry both header and detail fields, which the loop splits
                        ' apart.
                        mstrSql = pbCnsAssCapDet & " Order by AscNúmero, AsdLínia "
                        Dim oleDbDataAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(mstrSql, pcnxRO)
                        Dim oleDbDataTable3 As DataTable = New DataTable()
                        oleDbDataAdapter.Fill(oleDbDataTable3)
                        Dim dataRow As DataRow


                        If oleDbDataTable3.Rows.Count > 0 Then


                            For Each dataRow In oleDbDataTable3.Rows

                                ' A change of AscNúmero means a new entry. Its header is inserted
                                ' with the source's number, date, type and description, and the
                                ' new id is read back into mCodi for the lines that follow.
                                If dataRow("AscNúmero") <> pNumASc1 Then

                                    sqlUpdate = "INSERT INTO AssentCap (AscNúmero, AscData, AscTipus, AscDescripció) VALUES (" & dataRow("AscNúmero") & ", " & aSqlDate(dataRow("AscData"), True) & ", " & aSqlString(dataRow("AscTipus") & "", False) & ", " & aSqlString(dataRow("AscDescripció") & "", False) & ")"
                                    sqlCmd1 = New OleDb.OleDbCommand(sqlUpdate, cnx)
                                    NumRegistres = sqlCmd1.ExecuteNonQuery()
                                    If NumRegistres = 1 Then
                                    Else
                                        pMessErr &= " *" & dataRow("AscNúmero")
                                    End If

                                    'obtenir el valor de Codi
                                    pNumASc1 = dataRow("AscNúmero")

                                    mstrSql = "select TOP 1 AscIdCap FROM AssentCap ORDER BY AscIdCap DESC"
                                    sqlCmd1 = New OleDb.OleDbCommand(mstrSql, cnx)
                                    mCodi = sqlCmd1.ExecuteScalar

                                End If

                                ' Rows with a DBNull AsdIdDet carry header data only, so no detail
                                ' line is written for them.
                                If Not IsDBNull(dataRow("AsdIdDet")) Then
                                    ' The account is cut to pNivells characters: "43000001" with
                                    ' pNivells 4 is posted to "4300". Cost centre, currency and
                                    ' auxiliary fields are cleared; line number, side,
                                    ' description, control and amount are kept.
                                    sqlUpdate = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat) VALUES (" & mCodi & ", " & dataRow("AsdLínia") & ", " & aSqlString(Microsoft.VisualBasic.Left(dataRow("AsdCompte"), pNivells), False) & ", " & aSqlString("", False) & ", " & aSqlString(dataRow("AsdDH") & "", False) & ", " & aSqlString(dataRow("AsdDescripció") & "", False) & ", " & aSqlString(dataRow("AsdControl") & "", False) & ", " & aSqlPunt(dataRow("AsdImport")) & ", " & aSqlString("", False) & ", " & 0 & ", " & 0 & ", " & aSqlString("", False) & ", " & False & ")"
                                    sqlCmd1 = New OleDb.OleDbCommand(sqlUpdate, cnx)
                                    NumRegistres = sqlCmd1.ExecuteNonQuery()
                                    If NumRegistres <> 1 Then
                                        pMessErr &= " *" & mCodi
                                    End If
                                End If

                            Next

                        End If
                        oleDbDataTable3.Dispose()

                        If pMessErr <> "" Then MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant el/s assentament/s {ES}Error creando el/los asiento/s ", "", False) & pMessErr, MsgBoxStyle.Exclamation)

                    End If

                    ' Closes the new-file connection and frees the account table from the earlier
                    ' step.
                    cnx.Close()
                    cnx.Dispose()

                    oleDbDataTable.Dispose()
                Catch ex As Exception
                    MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & " Assentaments" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
                    If cnxNova IsNot Nothing Then cnxNova.Dispose()
                    pcnxRO.Close()
                    pcnxRO.Dispose()
                    Cursor = Cursors.Default
                    Exit Sub
                End Try


                ' The read-only source connection is closed only after both steps have finished.
                pcnxRO.Close()
                pcnxRO.Dispose()

            End If

            'carregar la comptabilitat

            Dim pPasswordOrigen = LaActual.PasswordMDB

            ' Unloads the current accounting, after its password was kept for the reminder below;
            ' if Carregar succeeds, LaActual then holds the new file.
            LaActual.Buidar()

            ' The main menu stays disabled if loading fails and is re-enabled only on success.
            pbfrmMenúGeneral.zActivarMenú(False)

            If LaActual.Carregar(pFitxerNom, False, False, True, "") Then

                ' Language, title, company label, tooltip and background of the main and logo
                ' forms are refreshed from the newly loaded file.
                pbIdiomaActual = LaActual.Idioma
                pbfrmMenúGeneral.ToolStripIdioma.Text = LaActual.Idioma
                pbfrmMenúGeneral.zActivarMenú(True)

                Cursor = Cursors.Default

                pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                pbfrmMenúGeneral.Text = pbfrmMenúGeneral.Tag & Space(20) & LaActual.Nom
                pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)

                pbfrmlogo.lblExercici.Text = Trad(19, "Exercici", False) & ": " & LaActual.AnyInici
                ' A year that does not start in month 1 spans two calendar years: start year 2023
                ' with MesInici 4 shows "2023 - 2024".
                If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text &= " - " & LaActual.AnyInici + 1

                ' The file is added to the recent list only when the new accounting has that
                ' option turned on.
                If LaActual.OpcióRecents Then pbClsRecentsMenú.RecentsAnotarAlPrimer(pFitxerNom)

                pbfrmlogo.BackColor = ColorTranslator.FromWin32(LaActual.ColorFons)

                MsgBox(Trad(6130.001, "Procés de creació finalitzat.", False) & fCR(2) & Trad(6130.002, "Esteu sobre la nova comptabilitat", False) & " : " & LaActual.Nom)
            Else
                ' Both outcomes report that creation has ended, because the new file exists either
                ' way.
                MsgBox(Trad(6130.001, "Procés de creació finalitzat.", False) & fCR(2) & Trad(6130.003, "No s'ha pogut entrar a la nova comptabilitat", False) & " : " & LaActual.Nom)
            End If

            ToolStripProcesEnCurs.Text = Trad("FINAL. Tancar la comptabilitat d'origen{ES}FINAL. Cerrar la contabilidad orígen", "", False)
            StatusStrip1.Refresh()

            ' The reminder depends only on whether the source had a password, whichever mode was
            ' used.
            If pPasswordOrigen <> "" Then MsgBox(Trad("La base de dades actual està protegida amb contrasenya, recordeu posar-ne una en la nova en cas de ser necessari{ES}La base de datos actual está protegida con contraseña, recordad de poner una en la nueva en el caso de ser necesario ", "", False))

            ' Closing triggers FormClosing, which saves this form's bounds.
            Me.Close()


        Catch ex As Exception
            ' Outer handler for any error not caught above, including file-copy failures. It
            ' restores the cursor, and LaActual stays in whatever state it had reached when the
            ' error occurred.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Cursor = Cursors.Default
        End Try

    End Sub

End Class
