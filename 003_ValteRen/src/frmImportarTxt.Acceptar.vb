' Drives the import of a text transfer file into the current accounting database, making two
' passes over the same file. Accept on the first step checks that the file exists, prepares the
' temporary database and both grids, and validates the header line, which may follow a marker line
' saying the file was already posted. A first pass compares fiscal-data lines with the current
' database and asks through dialogs whether to create or update records. A second pass reopens the
' file and hands every non-blank line to xComprovarLínia, then compares debit and credit totals
' and sets the second-step buttons from the errors found. Accept on the second step calls
' zOmplirmdb, and the two CellFormatting handlers colour the grids by line type and error flag.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb


Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form


    
    ' ***Variables normalitzades
    ' ***Datasets normalitzats

    Private Sub btnAcceptar0_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar0.Click

        ' Pas 0 Validar dades d'entrada i Obrir BBDD

        Dim wNumFitxer As Integer

        ' Any exception inside lands in the Catch, which closes the input file if a channel was
        ' assigned and restores the cursor.
        Try

            ' Reset on each run so warnings are shown again; paths that cancel set it to False to
            ' stop later message boxes.
            wContinuarAvisant = True

            ' comboArxius.Text holds the full path; no control is locked until this check passes.
            If Not File.Exists(comboArxius.Text) Then
                MsgBox(Trad(9010.002, "L'arxiu no existeix."))
                Exit Sub
            End If

            ' Hiding the first-step controls stops a second click from starting another import
            ' while this one runs.
            btnTriaArxiu.Visible = False
            btnCancelar0.Visible = False
            btnAcceptar0.Visible = False
            comboArxius.Enabled = False

            Dim wObertaBDTemporal As Boolean = False

            ' The temporary database must be both created and emptied-and-opened; if either call
            ' returns False the import stops here without a message from this method.
            If LaTemporal.CreaDbTemporal() Then
                If LaTemporal.ImportacióTxt_BuidariObrir() Then
                    wObertaBDTemporal = True
                End If
            End If

            If Not wObertaBDTemporal Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' The grids are configured before any line is read, because both passes and
            ' xLlistarError may add rows to them.
            zConfigurarDgvErrors()
            zConfigurarDgvAssentaments()

            grpErrors.Visible = True

            ' *** Obrir arxiu

            wNumFitxer = FreeFile()
            ' Legacy sequential channel from FreeFile; it is closed with FileClose on each exit
            ' path and reopened for the second pass, because Input mode only reads forward.
            FileOpen(wNumFitxer, comboArxius.Text, OpenMode.Input)

            ' wProcedir starts False, so an empty file, an unrecognised header or a refused
            ' re-import all fall into the cancel branch below.
            wProcedir = False

            ' Si està buit retornar error
            If Not EOF(wNumFitxer) Then

                mLínia = LineInput(wNumFitxer)    ' Llegir La primera Línia.

                lblLíniaActual.Text = mLínia

                ' A first line starting with either marker means the file was posted before; the
                ' line is kept in mLiniaCOMPTABILITZAT and the user must confirm, with No as the
                ' default button.
                If (Strings.Left(mLínia, 18) = "##COMPTABILITZAT##") Or (Strings.Left(mLínia, 17) = "##CONTABILIZADO##") Then   ' El fitxer ja havia estat comptabilitzat

                    mLiniaCOMPTABILITZAT = mLínia

                    mMsg = Trad(111, "ATENCIÓ !!") & fCR(2) & Trad(1057.151, "Aquest fitxer ja havia estat comptabilitzat anteriorment:") & fCR(1) & mLínia & fCR(2) & Trad(1057.152, "Segur que voleu importar-lo de nou?")

                    If MsgBox(mMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        wProcedir = True
                        ' On confirmation the next line becomes the header, so the format check
                        ' below reads the second line instead of the marker.
                        mLínia = LineInput(wNumFitxer)    ' Fent això potser es serveix
                    End If

                    ' Cleared so that the cancel message shown after a No answer doesn't repeat
                    ' this question.
                    mMsg = ""

                Else

                    ' Without the marker, the first line itself is the header to check.
                    wProcedir = True

                End If


                If wProcedir Then
                    ' Set back to False so only a recognised header turns it on again.
                    wProcedir = False

                    ' The header must be followed by at least one more line; a file holding
                    ' nothing but a header is cancelled.
                    If Not EOF(wNumFitxer) Then

                        lblLíniaActual.Text = mLínia

                        ' Built in advance as the cancel message; it survives in mMsg only when
                        ' the header is rejected, showing the first 24 characters, the
                        ' six-character prefix and the version field.
                        mMsg = Strings.Left(mLínia, 24) & fCR(2) & Trad(1057.101, "No es reconeix el format de l'arxiu de traspàs :") & " " & Strings.Left(mLínia, 6) & " " & Mid(mLínia, 19, 6) & fCR(2)

                        ' The version sits at characters 19 to 24, so headers shorter than 24
                        ' characters are rejected without reading it.
                        If Len(mLínia) >= 24 Then

                            wVersió = Mid(mLínia, 19, 6)

                            ' And binds tighter than Or in VB, so each line is one accepted
                            ' prefix/version pair; for example, a header whose first six
                            ' characters match the second prefix and whose characters 19 to 24 are
                            ' V02.01 passes, while the same prefix with V02.03 does not.
                            If Strings.Left(mLínia, 6) = "GEMINI" And wVersió = "V00.00" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V01.00" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V02.00" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V02.01" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V02.02" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V03.00" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V03.01" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V03.02" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V03.03" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V04.01" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V14.00" Or
                                Strings.Left(mLínia, 6) = "GEMWIN" And wVersió = "V17.00" Then
                                wProcedir = True
                            End If

                        End If

                    End If

                End If

            End If


            ' Reached when the file is empty, the re-import was refused or the header is not
            ' recognised; afterwards only the second-step Cancel button is offered.
            If Not wProcedir Then

                FileClose(wNumFitxer)

                MsgBox(mMsg & Trad(3.002, "Procés cancelat")) ' Procés cancelat

                wContinuarAvisant = False     ' para que no de mas mensajes   - Mantis 3208
                btnCancelar2.Visible = True
                Exit Sub


            Else

                ' ***Obrir la BBDD Actual
                mConnActual = New OleDbConnection(LaActual.CadenaConnexió)

                ' The connection stays open through both passes; the fiscal-data lookups and the
                ' entries adapter both use it.
                mConnActual.Open()

                mMsg = ""

                ' In the Select blocks below, 0 and 2 mean no lasting decision yet, 1 and 3 mean
                ' always do or never do, and 4 means cancel; resetting to 0 means the first fiscal
                ' case of each import asks again.
                pbResolucióAltaFiscal = 0    ' Es reinicia la variable al començament de cada importació
                pbResolucióModiFiscal = 0    ' Es reinicia la variable al començament de cada importació
                ' One instance is reused for every fiscal line; Buidar clears it before each
                ' Carregar so no field carries over from a previous NIF.
                Dim wDadesFiscals As New clsGwDadesFiscals

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                ' First pass: only fiscal-data lines are acted on here, and a cancel choice sets
                ' wProcedir to False, which ends the loop at the next test.
                Do While Not EOF(wNumFitxer) And wProcedir

                    ' Llegir una línia
                    mLínia = LineInput(wNumFitxer)

                    lblLíniaActual.Text = mLínia
                    ' Refresh forces the label to repaint, because the loop runs on the UI thread
                    ' without yielding.
                    lblLíniaActual.Refresh()

                    If Len(Trim(mLínia)) > 0 Then

                        ' TIPUS D'INFORMACIÓ
                        If Strings.Left(mLínia, 6) = "FFFF F" Then ' Dades fiscals

                            Dim DadFisNif As String = Trim(zExtreuTxt("NIF", "F", mLínia))
                            Dim DadFisNom As String = Trim(zExtreuTxt("NomFiscal", "F", mLínia))
                            Dim DadFisCarrer As String = Trim(zExtreuTxt("Carrer", "F", mLínia))
                            Dim DadFisPoblació As String = Trim(zExtreuTxt("Població", "F", mLínia))
                            Dim DadFisCodiPostal As String = Trim(zExtreuTxt("CodiPostal", "F", mLínia))
                            Dim DadFisPaís As String = Trim(zExtreuTxt("País", "F", mLínia))
                            Dim DadFisClaveReten As String = Trim(zExtreuTxt("ClaveReten", "F", mLínia))
                            Dim DadFisObservacions As String = Trim(zExtreuTxt("Observacions", "F", mLínia))

                            ' Fiscal lines with a blank NIF are skipped entirely.
                            If DadFisNif <> "" Then

                                With wDadesFiscals

                                    .Buidar()
                                    .Carregar(LaActual, DadFisNif, mConnActual)

                                    ' An empty DadFisNif after Carregar means the NIF was not
                                    ' found in the current database, so this is a new record.
                                    If .DadFisNif = "" Then

                                        ' The dialog is shown only while no lasting decision
                                        ' exists; the Select below reads pbResolucióAltaFiscal
                                        ' after the dialog closes, so the value the dialog leaves
                                        ' in it decides the outcome.
                                        If pbResolucióAltaFiscal = 0 Or pbResolucióAltaFiscal = 2 Then

                                            ' Obrir el formulari per a confirmar el canvi.

                                            Dim wfrmImportarTxtAltaFiscal As New frmImportarTxtAltaFiscal

                                            With wfrmImportarTxtAltaFiscal
                                                .txtNIF.Text = DadFisNif
                                                .txtDadFisNom.Text = DadFisNom
                                                .txtDadFisCarrer.Text = DadFisCarrer
                                                .txtDadFisPoblació.Text = DadFisPoblació
                                                .txtDadFisCodiPostal.Text = DadFisCodiPostal
                                                .txtDadFisPaísCodi.Text = DadFisPaís
                                                .txtDadFisClave.Text = DadFisClaveReten
                                                .txtDadFisObservacions.Text = DadFisObservacions

                                                .ShowDialog()

                                            End With

                                        End If

                                        ' A value still at 0 after the dialog creates the record
                                        ' just as 1 does.
                                        Select Case pbResolucióAltaFiscal

                                            Case 0, 1      ' 0 = Encara no hi ha decissió de l'usuari sobre el canvi. 1 = L'ha decidit sempre. Fer alta. 
                                                .DadFisNif = DadFisNif
                                                .DadFisNom = DadFisNom
                                                .DadFisCarrer = DadFisCarrer
                                                .DadFisPoblació = DadFisPoblació
                                                .DadFisCodiPostal = DadFisCodiPostal
                                                .DadFisPaís = DadFisPaís
                                                .DadFisClave = DadFisClaveReten
                                                .DadFisObservacions = DadFisObservacions

                                                ' Crear writes the new record through the open
                                                ' connection at once, before the transfer itself is
                                                ' accepted.
                                                .Crear(LaActual, mConnActual)

                                            Case 2, 3     ' 2 = Encara no hi ha decissió de l'usuari sobre el canvi. 3 = L'ha decidit sempre. No fer alta. 
                                            Case 4        ' 4 = Cancel·lar
                                                wProcedir = False
                                        End Select

                                    Else

                                        ' A field counts as changed only when the file value is
                                        ' non-empty and differs from the trimmed stored value; for
                                        ' example, stored "X  " against file "X" is equal, and an
                                        ' empty file field never counts as a change.
                                        If Not (Trim(.DadFisNom) = DadFisNom Or DadFisNom = "") _
                                            Or Not (Trim(.DadFisCarrer) = DadFisCarrer Or DadFisCarrer = "") _
                                            Or Not (Trim(.DadFisPoblació) = DadFisPoblació Or DadFisPoblació = "") _
                                            Or Not (Trim(.DadFisCodiPostal) = DadFisCodiPostal Or DadFisCodiPostal = "") _
                                            Or Not (Trim(.DadFisPaís) = DadFisPaís Or DadFisPaís = "") _
                                            Or Not (Trim(.DadFisClave) = DadFisClaveReten Or DadFisClaveReten = "") _
                                            Or Not (Trim(.DadFisObservacions) = DadFisObservacions Or DadFisObservacions = "") Then ' Hi ha alguna dada diferent

                                            ' Uses the same decision scheme as for new records but
                                            ' with pbResolucióModiFiscal, so a lasting choice
                                            ' about updates is kept apart from the one about
                                            ' creations.
                                            If pbResolucióModiFiscal = 0 Or pbResolucióModiFiscal = 2 Then

                                                ' Obrir el formulari per a confirmar el canvi.

                                                Dim wfrmImportarTxtModiFiscal As New frmImportarTxtModiFiscal

                                                ' The boxes without a suffix show the stored values
                                                ' and the boxes ending in 1 show the file values,
                                                ' side by side.
                                                With wfrmImportarTxtModiFiscal
                                                    .txtNIF.Text = DadFisNif
                                                    .txtDadFisNom.Text = wDadesFiscals.DadFisNom
                                                    .txtDadFisNom1.Text = DadFisNom
                                                    .txtDadFisCarrer.Text = wDadesFiscals.DadFisCarrer
                                                    .txtDadFisCarrer1.Text = DadFisCarrer
                                                    .txtDadFisPoblació.Text = wDadesFiscals.DadFisPoblació
                                                    .txtDadFisPoblació1.Text = DadFisPoblació
                                                    .txtDadFisCodiPostal.Text = wDadesFiscals.DadFisCodiPostal
                                                    .txtDadFisCodiPostal1.Text = DadFisCodiPostal
                                                    .txtDadFisPaísCodi.Text = wDadesFiscals.DadFisPaís
                                                    .txtDadFisPaísCodi1.Text = DadFisPaís
                                                    .txtDadFisClave.Text = wDadesFiscals.DadFisClave
                                                    .txtDadFisClave1.Text = DadFisClaveReten
                                                    .txtDadFisObservacions.Text = wDadesFiscals.DadFisObservacions
                                                    .txtDadFisObservacions1.Text = DadFisObservacions

                                                    .ShowDialog()

                                                End With

                                            End If

                                            Select Case pbResolucióModiFiscal

                                                Case 0, 1      ' 0 = Encara no hi ha decissió de l'usuari sobre el canvi. 1 = L'ha decidit sempre. Fer modificacions.

                                                    ' Only non-empty file fields overwrite stored ones,
                                                    ' matching the comparison above, so blanks in the
                                                    ' file never erase stored data.
                                                    If DadFisNom <> "" Then
                                                        .DadFisNom = DadFisNom
                                                    End If
                                                    If DadFisCarrer <> "" Then
                                                        .DadFisCarrer = DadFisCarrer
                                                    End If
                                                    If DadFisPoblació <> "" Then
                                                        .DadFisPoblació = DadFisPoblació
                                                    End If
                                                    If DadFisCodiPostal <> "" Then
                                                        .DadFisCodiPostal = DadFisCodiPostal
                                                    End If
                                                    If DadFisPaís <> "" Then
                                                        .DadFisPaís = DadFisPaís
                                                    End If
                                                    If DadFisClaveReten <> "" Then
                                                        .DadFisClave = DadFisClaveReten
                                                    End If
                                                    If DadFisObservacions <> "" Then
                                                        .DadFisObservacions = DadFisObservacions
                                                    End If

                                                    ' Desar saves the merged record at once through the
                                                    ' open connection.
                                                    .Desar(LaActual, mConnActual)

                                                Case 2, 3     ' 2 = Encara no hi ha decissió de l'usuari sobre el canvi. 3 = L'ha decidit sempre. No fer modificacions. 
                                                Case 4        ' 4 = Cancel·lar
                                                    wProcedir = False
                                            End Select

                                        End If
                                    End If
                                End With

                            End If

                        End If

                    End If

                Loop

                ' The first pass ends by closing the file; the second pass reopens it from the
                ' start.
                FileClose(wNumFitxer)

                ' A cancel chosen in either fiscal dialog ends the whole import and closes the
                ' form; records already created or saved for earlier lines stay as they are.
                If Not wProcedir Then

                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    MsgBox(mMsg & Trad(3.002, "Procés cancelat")) ' Procés cancelat
                    wContinuarAvisant = False     ' para que no de mas mensajes   - Mantis 3208
                    Me.Close()
                    Exit Sub

                End If


                lblLíniaActual.Text = ""
                lblLíniaActual.Refresh()


                ' Disabled from here on, so the option can't change while the lines are being
                ' checked.
                chkComprovarNomsNif.Enabled = False

                ' *** PROGRAMA
                ' Pas 1 Declarar Variables i Obrir DataAdapters
                pictVeureDocument.Visible = True

                ' The previous-line trackers get start values before the second pass, so nothing
                ' from a former run carries over.
                wTipusAnt = "X"
                wNAnt = ""
                wTAnt = ""
                wDAnt = ""


                ' Loads every existing entry header, joined with its detail lines from the current
                ' database, into mTableAssDupl once, so the line checks can consult it in memory
                ' instead of querying for each line.
                Dim sSql As String = "SELECT AscNúmero, AscDiari, AscData, AsdLínia, AsdCompte, AsdDH, AsdDescripció, AsdImport, AsdControl FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap "
                mAdaptAssDupl = New OleDbDataAdapter(sSql, mConnActual)
                mAdaptAssDupl.Fill(mTableAssDupl)


                ' Pas 2 Tornar a recórrer l'Arxiu de Text per a normalitzar el contingut del MDB Temporal i
                ' Anar seleccionant els registres de Proveïdors i de Clients per a fer les consultes de dades extretes del sistema Windows.
                ' Realment se seleccionaran del sistema actual amb el LaActual.CadenaConnexió.
                lblLíniaActual.Text = "BUCLE GENERAL"
                lblLíniaActual.Refresh()

                ' Reopening the file starts reading again from its first line.
                wNumFitxer = FreeFile()
                FileOpen(wNumFitxer, comboArxius.Text, OpenMode.Input)

                ' Passar la línia 0
                mLínia = LineInput(wNumFitxer)
                ' The marker line is skipped as well, if present, so in both cases the loop below
                ' starts after the header.
                If (Strings.Left(mLínia, 18) = "##COMPTABILITZAT##") Or (Strings.Left(mLínia, 17) = "##CONTABILIZADO##") Then mLínia = LineInput(wNumFitxer) ' El fitxer ja ha estat comptebilitzat. Llegir dues línies

                ' S'inciialitzen els contadors de registres d'assentaments sense data de venciment
                mFacturesProveSenseVenciment = 0
                mPagamentsProveSenseVenciment = 0
                mFacturesCliSenseVenciment = 0
                mCobramentsCliSenseVenciment = 0

                ' Reset so that only a cancellation during this import's name/NIF resolution
                ' aborts it below.
                pbResoldreNomNifCancelar = False

                ' Second pass: every non-blank line goes to xComprovarLínia whatever its type, and
                ' the loop also stops if wProcedir turns False.
                Do While Not EOF(wNumFitxer) And wProcedir

                    ' Llegir una línia
                    mLínia = LineInput(wNumFitxer)

                    lblLíniaActual.Text = mLínia
                    lblLíniaActual.Refresh()


                    If Len(Trim(mLínia)) > 0 Then

                        xComprovarLínia(mLínia)

                        ' Moving the current cell to the last row keeps the newest entry in view
                        ' as lines are added.
                        If dgvAssentaments.Rows.Count > 0 Then

                            dgvAssentaments.CurrentCell = dgvAssentaments.Rows(dgvAssentaments.Rows.Count - 1).Cells("Txt_Número")

                        End If

                    End If

                    ' Seguent línia del'Arxiu
                Loop

                If dgvAssentaments.Rows.Count > 0 Then

                    ' After the pass the grid returns to its first row.
                    dgvAssentaments.CurrentCell = dgvAssentaments.Rows(0).Cells("Txt_Número")

                End If

                ' Si s'ha cancel·lat la resolució automàtica de nom/nif equivocat no és necessari avisar de descompensat
                If Not pbResoldreNomNifCancelar Then

                    ' Verificar sí el Diari està      DEURE = HABER
                    If Not Math.Round(wImportD, 2) = Math.Round(wImportH, 2) Then

                        ' Anotació del tipus: Diferència Deure/Haver
                        xLlistarError(11, Trad(1057.114, "Diferència Deure/Haver") & ":  " & Format(Math.Round(wImportD - wImportH, 2), "#,0.00") & "    D: " & Format(Math.Round(wImportD, 2), "#,0.00") & "    H: " & Format(Math.Round(wImportH, 2), "#,0.00"))

                    End If

                End If

                '*** Tancar adaptador d'assentaments duplicats
                mAdaptAssDupl.Dispose()
                ' The adapter and its filled table are released here, after their last use in the
                ' second pass.
                mTableAssDupl.Dispose()

                pictVeureDocument.Visible = True

                FileClose(wNumFitxer)

                Me.Cursor = System.Windows.Forms.Cursors.Default

            End If

            ' A cancelled name/NIF resolution overrides every other result: the form closes
            ' without showing the second step.
            If pbResoldreNomNifCancelar Then   ' Si hi ha hagut cancel·lació en la resolució automàtica de nom/nif

                Me.Cursor = System.Windows.Forms.Cursors.Default
                MsgBox(Trad(1057.103, "Hi ha alguns errors en la informació de traspàs") & fCR(1) & Trad(3.002, "Procés cancelat"), MsgBoxStyle.Exclamation) ' Hi ha alguns errors en la informació de traspàs # Procés cancelat.
                Me.Close()
                Exit Sub

            End If

            ' Accept on the second step is offered only if processing was not stopped; Cancel is
            ' always offered.
            btnAcceptar2.Visible = wProcedir
            btnCancelar2.Visible = True

            If wHiHaErrors Then
                pictVeureDocument.Visible = True
                ' A critical error hides Accept again so the data can't be passed on; non-critical
                ' errors still allow it after a warning.
                If wErrorCrític Then
                    btnAcceptar2.Visible = False
                    If wContinuarAvisant Then MsgBox(Trad(1057.103, "Hi ha alguns errors en la informació de traspàs") & fCR(1) & Trad(3.002, "Procés cancelat"), MsgBoxStyle.Critical) ' Hi ha alguns errors en la informació de traspàs # Procés cancelat.
                    wContinuarAvisant = False     ' para que no de mas mensajes   - Mantis 3208

                Else
                    If wContinuarAvisant Then MsgBox(Trad(1057.103, "Hi ha alguns errors en la informació de traspàs"), MsgBoxStyle.Exclamation) ' Hi ha alguns errors en la informació de traspàs
                End If

                ' Focus goes to Cancel when there are errors and to Accept when there are none, so
                ' pressing Enter follows the result.
                btnCancelar2.Focus()

            Else
                btnAcceptar2.Focus()

            End If

        Catch ex As Exception
            ' wNumFitxer stays 0 until FreeFile runs, so the file is closed only if a channel was
            ' assigned.
            If wNumFitxer <> 0 Then FileClose(wNumFitxer)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' Continuar amb el procés de Resolució de dades a Importar
    End Sub

    ''' <summary>
    ''' Accept is disabled before zOmplirmdb runs, so a second click can't start the transfer twice,
    ''' and it stays disabled if zOmplirmdb throws.
    ''' </summary>
    Private Sub btnAcceptar2_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar2.Click

        Try

            ' Passar dades de la temporal a la final
            btnAcceptar2.Enabled = False
            zOmplirmdb()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form before any file or database has been opened.
    ''' </summary>
    Private Sub btnCancelar0_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar0.Click
        Me.Close()
    End Sub

    Private Sub btnCancelar2_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar2.Click

        Try

            Me.Close()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgvAssentaments_CellFormatting(sender As System.Object,
                                               e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
        Handles dgvAssentaments.CellFormatting

        Try

            ' The line type is read from the row, not from the cell being formatted, so every cell
            ' of a row gets the same colour; & "" turns a null value into an empty string, which
            ' counts as an ordinary entry.
            Select Case Trim(UCase(dgvAssentaments.Rows(e.RowIndex).Cells("Txt_TipusLin").Value & ""))

                Case "" ' Assentaments
                    e.CellStyle.ForeColor = Color.Black

                Case "R", "S" ' Rectificatives / auto-rectificatives
                    e.CellStyle.ForeColor = Color.Blue

                Case "V", "W", "C" 'Venciments
                    e.CellStyle.ForeColor = Color.Green

                ' Types not listed here keep the grid's default colour.
                Case "I" ' Infoirmatius
                    e.CellStyle.ForeColor = Color.Red

            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgvErrors_CellFormatting(sender As System.Object,
                                         e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
        Handles dgvErrors.CellFormatting

        Try

            ' Only cells of the Err column are coloured, and only when the flag is x in either
            ' case.
            If dgvErrors.Columns(e.ColumnIndex).Name = "Err" Then

                If LCase(dgvErrors.Rows(e.RowIndex).Cells("Err").Value & "") = "x" Then

                    e.CellStyle.BackColor = Color.Red

                End If

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

End Class
