''' <summary>
''' A Windows form for creating or editing one IRPF withholding record (clsGWRetenIRPF) tied to a
''' journal entry detail line. Load translates the captions and fills the province and key combo
''' boxes. Shown then fills the fields once, either by deriving them from the earlier lines of the
''' same entry when mAlta is True, or by loading an existing record through mRetId. Callers must set
''' mAlta and, for a new record, mClsAssentCap and mClsAssentDet, or mRetId for an edit, before the
''' form is shown. Saving copies the controls into the record, creates the row first in new mode,
''' and marks the detail line.
''' </summary>
Public Class frmRetenIRPFEdit


    ''' <summary>
    ''' Id of the record to load when mAlta is False; the new-record path ignores it.
    ''' </summary>
    Public mRetId As Long
    ''' <summary>
    ''' True sends zOmplirTxts and the save button down the new-record path, which reads
    ''' mClsAssentCap and mClsAssentDet, so both must be set.
    ''' </summary>
    Public mAlta As Boolean = False
    ''' <summary>
    ''' Header of the entry; in new mode its AscIdCap limits the backward search to the same entry.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap
    ''' <summary>
    ''' IRPF detail line; its AsdLínia bounds the search, its AsdImport is the withheld amount, and
    ''' on a new save its AsdTipus becomes "I".
    ''' </summary>
    Public mClsAssentDet As clsGwAssentDet

    ''' <summary>
    ''' In new mode RetId stays 0 until the first save creates the row.
    ''' </summary>
    Private mClsRetenIRPF As New clsGWRetenIRPF
    ''' <summary>
    ''' Set in Me_Load and cleared by the first Shown, so the fields are filled once and later Shown
    ''' events leave user edits alone.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            If mPrimeraActivació = True Then mPrimeraActivació = False Else Exit Sub

            Call zOmplirTxts()
            ' Focus goes to the NIF box after the fill so its LostFocus check runs as soon as the
            ' user leaves it.
            txtRetNif.Focus()


        Catch ex As Exception
            ' Every handler reports errors the same way: form name, method name and the exception
            ' text.
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Geometry stored here is what Me_Load reads back on the next opening.
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Enter (13) is swallowed and replaced by a Tab, so it moves to the next field instead
            ' of pressing a button; Esc (27) closes without saving.
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mPrimeraActivació = True
        Try


            ' Saved position is clamped to three quarters of the screen: pbYmax for Top, pbXmax for Left.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Width and height are kept between the designer MinimumSize and the full screen size.
            Width = FormSettingWidth(Me.Name, Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Height, MinimumSize.Height, pbYmax)

            ' A control's Tag holds its translation key; controls with an empty Tag keep their
            ' designer text, and only one level inside "grp" containers is visited.
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each aControl In Me.Controls
                If aControl.tag <> "" Then aControl.text = Trad(aControl.tag, aControl.text, False)
                ' Mirem si del grup en formen part
                If LCase(Microsoft.VisualBasic.Left(aControl.name, 3)) = "grp" Then
                    For Each aGrupControl In aControl.Controls
                        If aGrupControl.tag <> "" Then aGrupControl.text = Trad(aGrupControl.tag, aGrupControl.text, False)
                    Next
                End If
            Next
            ' The shared tables are read from the database only when empty, so later forms reuse
            ' them; ValueMember holds the code that the fill code matches before showing the name.
            If comboProvíncies.Items.Count = 0 Then
                If GwMissatges.TaulaProvíncies.Rows.Count = 0 Then GwMissatges.LlegirProvíncies()
                comboProvíncies.DataSource = GwMissatges.TaulaProvíncies
                comboProvíncies.ValueMember = "ProvCodi"
                comboProvíncies.DisplayMember = "ProvNom"
            End If
            If comboClaves.Items.Count = 0 Then
                If GwMissatges.TaulaClavesReten.Rows.Count = 0 Then GwMissatges.LlegirClavesReten()
                comboClaves.DataSource = GwMissatges.TaulaClavesReten
                comboClaves.ValueMember = "ClaveCodi"
                comboClaves.DisplayMember = "ClaveNom"
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnDesar_i_Sortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        Try
            '----------------
            ' Obtenim dada 
            '----------------
            If mAlta Then
                ' A non-zero RetId means an earlier click already created the row but Desar
                ' failed, so it is reused rather than creating a second row.
                Dim xRetId As Long = mClsRetenIRPF.RetId
                ' CrearNouRegistre returning 0 means no row was made, so the click ends without
                ' saving anything.
                If xRetId = 0 Then xRetId = mClsRetenIRPF.CrearNouRegistre(LaActual)
                If xRetId <> 0 Then
                    mClsRetenIRPF.RetId = xRetId
                    ' The number proposed at fill time is recalculated at save time and written
                    ' back to txtRetNúmero, so the assignment below stores the fresh value.
                    mClsRetenIRPF.BuscarNouRetNúmero(Nothing)
                    txtRetNúmero.Text = mClsRetenIRPF.RetNúmero
                    mClsRetenIRPF.RetAsdIdDet = mClsAssentDet.AsdIdDet
                Else : Exit Sub
                End If

            End If

            With mClsRetenIRPF
                .RetNúmero = txtRetNúmero.Text
                .RetNom = txtRetNom.Text
                .RetNif = txtRetNif.Text
                .RetBase = txtRetBase.Text
                ' The key is the trimmed first character of the displayed combo text and the
                ' province its first two characters, not the combo's SelectedValue.
                .RetClave = Trim(Microsoft.VisualBasic.Left(comboClaves.Text, 1))
                .RetProvíncia = Trim(Microsoft.VisualBasic.Left(comboProvíncies.Text, 2))
                .RetBloquejat = chkRetBloquejat.Checked
                ' --> Desem
                If .Desar(LaActual, Nothing) Then
                    If mAlta Then
                        mClsAssentDet.AsdTipus = "I"
                        mClsAssentDet.Desar(Nothing)
                    End If

                    Me.Close()


                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub chkRetBloquejat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRetBloquejat.CheckedChanged
        zBloquejarDesbloquejar(chkRetBloquejat.Checked)

    End Sub

    Private Sub txtRetBase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetBase.LostFocus
        ' The base is passed through PuntToComa each time the box loses focus.
        txtRetBase.Text = PuntToComa(txtRetBase.Text, True)
    End Sub

    Private Sub txtRetNif_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetNif.LostFocus
        ' Both the NIF and the name trigger the check, because the label's visibility compares the
        ' registered name with txtRetNom.
        Call zVerificarDadesFiscals()
    End Sub
    Private Sub txtRetNom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetNom.LostFocus
        Call zVerificarDadesFiscals()
    End Sub

    Private Sub txtRetNúmero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetNúmero.LostFocus
        ' CLng turns the result into a whole number, rounding any fraction to the nearest integer
        ' with ties to even.
        txtRetNúmero.Text = CLng(PuntToComa(txtRetNúmero.Text, True))
    End Sub

    ''' <summary>
    ''' Sets ReadOnly on every control whose name starts with "txt" (case-sensitive) and whose Tag
    ''' is not "RO", one level into "grp" containers, and disables both combos while locked.
    ''' </summary>
    Private Sub zBloquejarDesbloquejar(ByVal xBloquejar)


        For Each oControl In Me.Controls
            If oControl.tag <> "RO" And Microsoft.VisualBasic.Left(oControl.name, 3) = "txt" Then oControl.ReadOnly = xBloquejar
            If LCase(Microsoft.VisualBasic.Left(oControl.name, 3)) = "grp" Then
                ' Si és un GroupBox cal desgranar-lo per a
                ' bloquejar només aquells camps amb tag <> "RO"......
                For Each PetitControl In oControl.Controls
                    If PetitControl.tag <> "RO" And Microsoft.VisualBasic.Left(PetitControl.name, 3) = "txt" Then PetitControl.ReadOnly = xBloquejar
                Next
            End If
        Next
        comboClaves.Enabled = (Not xBloquejar)
        comboProvíncies.Enabled = (Not xBloquejar)


    End Sub
    Private Sub zOmplirTxts()


        Try

            ' New record: name, NIF, province, key and base are derived from the lines above the
            ' IRPF line in the same entry.
            If mAlta Then


                '--------------------------------------------------------------------
                ' PER A PODER CREAR LES RETENCIONS A PARTIR DE L'ASSENTAMENT DE 
                ' PROVEÏDOR CAL RELACIONAR-HO AMB UN COMPTE 6. DONES BÉ LA SUMA D'IMPORTS
                ' DELS COMPTES 6 SI N'HI HA DIVERSOS, BÉ EL COMPTE 6 IMMEDIATMENT
                ' ANTERIOR A L'ENTRADA DE PROVEÏDOR.

                ' Per a determinar el Nom, el Nif, la província i la clau de percepció cal carregar-se
                ' les dades a partir de les dades fiscals del Proveïdor


                ' Anirem buscant cap enrera en el detall d'assentament que escau
                Dim xSQL As String = "SELECT * from AssentDet" & _
                                        " WHERE AsdIdCap = " & mClsAssentCap.AscIdCap & _
                                        " AND AsdLínia < " & mClsAssentDet.AsdLínia & _
                                        " ORDER BY AsdLínia  DESC"

                ' Once an account flagged exceptional for "I" is met, no further account-6 amounts
                ' are added, including that row's own.
                Dim xProveïdorEstranger As Boolean = False
                Dim xCompteProveïdor As Boolean = False
                Dim xDeute As Double = 0
                Dim xClsProveïdor As New clsGwCompte
                Dim xCodDiari As String = ""

                ' A read-only connection, opened only for the Fill and closed straight after.
                Dim oCn As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
                oCn.Open()
                Dim oDs As New OleDb.OleDbDataAdapter(xSQL, oCn)
                Dim oDt As New DataTable
                oDs.Fill(oDt)
                oDs.Dispose()
                oCn.Close()

                For Each foundRow As DataRow In oDt.Rows

                    If LaActual.ÉsExcepcional(foundRow("AsdCompte"), "I") Then xProveïdorEstranger = True

                    If Not xProveïdorEstranger Then
                        If Microsoft.VisualBasic.Left(foundRow("AsdCompte"), 1) = "6" Then xDeute += NullToZero(foundRow("AsdImport"))
                    End If

                    ' Only the nearest line whose account starts with 40, 41 or 64 is used; later
                    ' matches are skipped once xCompteProveïdor is set.
                    If Not xCompteProveïdor Then
                        If Microsoft.VisualBasic.Left(foundRow("AsdCompte"), 2) = "40" Or _
                            Microsoft.VisualBasic.Left(foundRow("AsdCompte"), 2) = "41" Or _
                            Microsoft.VisualBasic.Left(foundRow("AsdCompte"), 2) = "64" Then

                            xClsProveïdor.Carregar(LaActual, foundRow("AsdCompte"), Nothing)
                            txtRetNom.Text = xClsProveïdor.ComDescripció
                            txtRetNif.Text = xClsProveïdor.ComNif

                            If txtRetNif.Text <> "" Then
                                ' On success the chosen values come from the shared pbTriat
                                ' variables, and the name is locked because it now comes from the
                                ' fiscal record.
                                If VerificarDadesFiscals(LaActual, txtRetNif.Text, txtRetNom.Text) Then
                                    txtRetNif.Text = pbTriatNif
                                    txtRetNom.Text = pbTriatDescripció
                                    txtRetNom.ReadOnly = True
                                    ' Mirem d'assignar les dades fiscals
                                    comboProvíncies.Text = Microsoft.VisualBasic.Left(pbTriatDadesFiscals.DadFisCodiPostal, 2)
                                    For Each xDada In comboProvíncies.Items
                                        If xDada("ProvCodi") = comboProvíncies.Text Then
                                            comboProvíncies.Text = xDada("ProvNom")
                                        End If
                                    Next
                                    comboClaves.Text = pbTriatDadesFiscals.DadFisClave
                                    For Each xDada In comboClaves.Items
                                        If xDada("ClaveCodi") = comboClaves.Text Then
                                            comboClaves.Text = xDada("ClaveNom")
                                        End If
                                    Next
                                End If
                            End If

                            xCompteProveïdor = True
                        End If
                    End If

                Next

                ' The hint is shown once per session: the shared flag is set here and nothing in
                ' this form clears it.
                If Not xCompteProveïdor And Not pbEntradaPreviaProveidorIRPFAvisat Then
                    Dim xMissatge As String = Trad(2220.011, "No s'ha pogut determinar el compte de Proveïdor associat a aquest IRPF.", False) & fCR(1) & _
                                                Trad(2220.012, "Si entressiu abans la línia d'assentament de Proveïdor que la d'IRPF, seria", False) & " " & _
                                                Trad(2220.013, "més fàcil complimentar les dades del registre d'IRPF (Nif, Nom,  Província)", False)
                    MsgBox(xMissatge, MsgBoxStyle.Information)
                    pbEntradaPreviaProveidorIRPFAvisat = True
                End If


                mClsRetenIRPF.ClsComptabilitat = LaActual
                ' The proposed number is only shown here; the save button asks for a new one
                ' again.
                mClsRetenIRPF.BuscarNouRetNúmero(Nothing)
                txtRetNúmero.Text = mClsRetenIRPF.RetNúmero
                txtRetId.Text = ""
                ' The base is the account-6 sum, and the percentage is withheld amount / base ×
                ' 100 rounded to 2 decimals, e.g. 15 over 100 gives 15.
                txtRetBase.Text = xDeute
                lblPercent.Text = Math.Round((Divideix(mClsAssentDet.AsdImport, xDeute) * 100), 2)

                '---------------
                ' DADES DE DETALL D'ASSENTAMENT 
                '---------------
                txtAscData.Text = mClsAssentCap.AscData
                txtAscDiari.Text = mClsAssentCap.AscDiari
                txtAscNúmero.Text = mClsAssentCap.AscNúmero
                txtAscDataBis.Text = txtAscData.Text
                txtAsdCompte.Text = mClsAssentDet.AsdCompte
                txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                txtAsdControl.Text = mClsAssentDet.AsdControl
                txtAsdImport.Text = Format(mClsAssentDet.AsdImport, "0.00")
                txtAsdImportBis.Text = txtAsdImport.Text
                txtAsdIdDet.Text = mClsAssentDet.AsdIdDet


            Else

                '-----------------------------------------
                ' SI NO ÉS ALTA TENIM EL REGISTRE NOMÉS A
                ' PARTIR DE RETID
                '-----------------------------------------
                mClsRetenIRPF.Carregar(LaActual, mRetId, Nothing)
                With mClsRetenIRPF

                    txtRetNúmero.Text = .RetNúmero
                    chkRetBloquejat.Checked = .RetBloquejat

                    txtRetId.Text = .RetId
                    txtAscData.Text = IIf(.RetAsdIdDet = 0, "", .clsAssentDet.clsAssentCap.AscData)

                    txtRetNif.Text = .RetNif
                    txtRetNom.Text = .RetNom

                    ' The stored code is set first and then replaced by the matching name; an
                    ' unknown code stays visible as the raw code.
                    comboClaves.Text = .RetClave

                    For Each xDada In comboClaves.Items
                        If xDada("ClaveCodi") = .RetClave Then
                            comboClaves.Text = xDada("ClaveNom")
                        End If
                    Next

                    comboProvíncies.Text = .RetProvíncia
                    For Each xDada In comboProvíncies.Items
                        If xDada("ProvCodi") = .RetProvíncia Then
                            comboProvíncies.Text = xDada("ProvNom")
                        End If
                    Next

                    txtRetBase.Text = Format(.RetBase, "0.00")

                    ' Logicament són compartits amb els de detall d'assentament
                    ' dels fitxers (el que faltaria sería aquest compte).......
                    txtAsdImport.Text = Format(.clsAssentDet.AsdImport, "0.00")
                    ' Here the percentage uses the stored base, not a fresh sum of account-6
                    ' lines.
                    lblPercent.Text = Format(Divideix(.clsAssentDet.AsdImport, .RetBase) * 100, "0.00")

                    txtAscDiari.Text = .clsAssentDet.clsAssentCap.AscDiari
                    txtAscNúmero.Text = .clsAssentDet.clsAssentCap.AscNúmero
                    txtAscDataBis.Text = txtAscData.Text
                    txtAsdCompte.Text = .clsAssentDet.AsdCompte
                    txtAsdDescripció.Text = .clsAssentDet.AsdDescripció
                    txtAsdControl.Text = .clsAssentDet.AsdControl
                    txtAsdImportBis.Text = txtAsdImport.Text
                    txtAsdIdDet.Text = .RetAsdIdDet

                End With
            End If
            ' Runs after either path so the NIF colour and the registered-name label reflect the
            ' loaded data.
            zVerificarDadesFiscals()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub zVerificarDadesFiscals()


        ' Resets the NIF to the normal colour, copied from txtRetNúmero, before checking.
        txtRetNif.BackColor = txtRetNúmero.BackColor
        lblNomDadesFiscals.Text = ""
        If txtRetNif.Text <> "" Then
            Dim xDadesFiscals As New clsGwDadesFiscals
            With xDadesFiscals
                .Carregar(LaActual, txtRetNif.Text, Nothing)
                ' An empty DadFisNif after Carregar means no fiscal record exists for that NIF,
                ' shown in yellow.
                If .DadFisNif = "" Then
                    txtRetNif.BackColor = Color.Yellow
                Else
                    lblNomDadesFiscals.Text = .DadFisNom
                    ' The registered name appears only when it differs from the typed one.
                    lblNomDadesFiscals.Visible = (.DadFisNom <> txtRetNom.Text)
                End If
            End With
        Else
            lblNomDadesFiscals.Visible = False
        End If


    End Sub

    Private Sub btnTriaNIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaNIF.Click
        '' Obrir finestra de tria de dades fiscals

        Dim xNif As String = TriaDadesFiscals(txtRetNif.Text)
        If xNif <> "" Then
            txtRetNif.Text = pbTriatNif
            txtRetNom.Text = pbTriatDescripció
            If VerificarDadesFiscals(LaActual, txtRetNif.Text, txtRetNom.Text) Then
                ' Mirem d'assignar les dades fiscals
                comboProvíncies.Text = Microsoft.VisualBasic.Left(pbTriatDadesFiscals.DadFisCodiPostal, 2)
                For Each xDada In comboProvíncies.Items
                    If xDada("ProvCodi") = comboProvíncies.Text Then
                        comboProvíncies.Text = xDada("ProvNom")
                    End If
                Next
                comboClaves.Text = pbTriatDadesFiscals.DadFisClave
                For Each xDada In comboClaves.Items
                    If xDada("ClaveCodi") = comboClaves.Text Then
                        comboClaves.Text = xDada("ClaveNom")
                    End If
                Next
            End If

            ' The name has just been taken from the fiscal data, so the mismatch label is hidden.
            lblNomDadesFiscals.Visible = False
        End If


    End Sub

    Private Sub btnAssentament_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssentament.Click
        Dim xFmr = New frmAssentamentFitxa
        With xFmr
            .mClsComptabilitat = LaActual
            .mAsdIdDet = CLng(txtAsdIdDet.Text)
            .mAscIdCap = 0
            ' The entry form is opened for viewing only, located by the detail line id in
            ' txtAsdIdDet.
            .mModeConsulta = True
            .ShowDialog()
        End With


    End Sub

End Class
