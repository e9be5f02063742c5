' Edits one record held in mClsDonació, either loading an existing one by mD182Id or, when mAlta
' is set, preparing a new one tied to the entry header and detail passed in mClsAssentCap and
' mClsAssentDet. Me_Load restores the form's geometry, translates captions and binds both combos;
' the first Shown event then fills the controls once and focuses the NIF box. Saving copies the
' controls back into the record, creating its row first in add mode, and on success flags the
' entry detail with type "D" and closes. zVerificarDadesFiscals runs after filling and whenever
' the NIF or name box loses focus.
Imports CrystalDecisions.Shared
Imports System.Data.OleDb

Imports CrystalDecisions.CrystalReports.Engine


Public Class frmDonacióEdit

    ''' <summary>
    ''' Id of the record to load when mAlta is False; the caller sets it before showing the form.
    ''' </summary>
    Public mD182Id As Long
    ''' <summary>
    ''' When True, the form works in add mode, and the caller must also set mClsAssentCap and
    ''' mClsAssentDet, since zOmplirTxts and the save handler read them.
    ''' </summary>
    Public mAlta As Boolean = False

    Public mClsAssentCap As clsGwAssentCap
    Public mClsAssentDet As clsGwAssentDet

    ''' <summary>
    ''' Shared by zOmplirTxts and the save handler. In add mode its D182Id stays 0 until
    ''' CrearNouRegistre succeeds, so a later click after a failed Desar reuses the row already
    ''' created instead of creating another.
    ''' </summary>
    Private mClsDonació As New clsGWDonació

    ''' <summary>
    ''' Set in Me_Load and cleared on the first Shown, so zOmplirTxts runs only once.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    ''' <summary>
    ''' Filling happens here rather than in Me_Load because zOmplirTxts matches codes against the
    ''' combo items, which exist only after Me_Load has bound the DataSource.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            '--------------------------------
            If mPrimeraActivació Then
                mPrimeraActivació = False
                '---------------------------
                zOmplirTxts()
                '---------------------------
                txtD182Nif.Focus()
            End If
            '---------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Stores position and size so that Me_Load can restore them next time.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            '--------
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            '--------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Enter is swallowed and turned into a Tab, moving to the next control. Escape closes
            ' without saving, although FormClosing still stores the geometry.
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
            If e.KeyChar = Chr(27) Then Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        mPrimeraActivació = True
        Try
            '--------------------
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Height, MinimumSize.Height, pbYmax)
            '---------------------------------------
            Me.Text = Trad(Me.Tag, Me.Text, True)
            '-----------------------
            For Each V In Me.Controls
                If V.tag <> "" Then V.text = Trad(V.tag, V.text, False)
                If LCase(Strings.Left(V.name, 3)) = "grp" Then
                    For Each W In V.Controls
                        If W.tag <> "" Then W.text = Trad(W.tag, W.text, False)
                    Next
                End If
            Next
            '--------
            lblNaturaleses.Text = GwMissatges.Tradueix(2320.021, "F - Persona física", False) & fCR(1) &
                GwMissatges.Tradueix(2320.022, "J - Persona jurídica", False) & fCR(1) &
                GwMissatges.Tradueix(2320.023, "E - Entitat en règim d'atribució de rendes", False)
            '------------------------
            If comboProvíncies.Items.Count = 0 Then
                If GwMissatges.TaulaProvíncies.Rows.Count = 0 Then GwMissatges.LlegirProvíncies()
                comboProvíncies.DataSource = GwMissatges.TaulaProvíncies
                comboProvíncies.ValueMember = "ProvCodi"
                comboProvíncies.DisplayMember = "ProvNom"
            End If
            '---------------
            If comboClaves.Items.Count = 0 Then
                If GwMissatges.TaulaClavesDona182.Rows.Count = 0 Then GwMissatges.LlegirClavesDona182()
                comboClaves.DataSource = GwMissatges.TaulaClavesDona182
                comboClaves.ValueMember = "ClaveCodi"
                comboClaves.DisplayMember = "ClaveNom"
            End If
            '----------------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnDesar_i_Sortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        Try
            Dim lResultat As Long
            '------------------------
            If mAlta AndAlso mClsDonació.D182Id = 0 Then
                lResultat = mClsDonació.CrearNouRegistre(LaActual)
                If lResultat <> 0 Then
                    mClsDonació.D182Id = lResultat
                    mClsDonació.BuscarNouD182Número()
                    txtD182Número.Text = mClsDonació.D182Número
                    mClsDonació.D182AsdIdDet = mClsAssentDet.AsdIdDet
                Else
                    Exit Sub
                End If
            End If
            '----------------
            With mClsDonació
                .D182Número = txtD182Número.Text
                .D182Nif = txtD182Nif.Text
                .D182Nom = txtD182Nom.Text
                ' The code is the trimmed first two characters of the displayed text, and the
                ' clave is the first one. The stored value is therefore correct only when the
                ' display text begins with the code. In edit mode, if no row matched, the raw code
                ' is still shown, so it is saved back unchanged.
                .D182Província = Trim(Microsoft.VisualBasic.Left(comboProvíncies.Text, 2))
                .D182Clave = Trim(Microsoft.VisualBasic.Left(comboClaves.Text, 1))
                .D182NaturalesaDelDeclarat = txtD182NaturalesaDelDeclarat.Text
                .D182EnEspècie = chkD182EnEspècie.Checked
                .D182Observacions = txtD182Observacions.Text
                ' If Desar fails, the form stays open and the entry detail is left untouched.
                If .Desar(LaActual, Nothing) Then
                    If mAlta Then
                        ' In add mode the entry detail is marked with type "D" and saved only
                        ' after the record itself has been saved; the result of that save is not
                        ' checked.
                        mClsAssentDet.AsdTipus = "D"
                        mClsAssentDet.Desar(Nothing)
                    End If
                    '-----------
                    Me.Close()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaNIF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaNIF.Click
        Try
            '----------------
            Dim lNomFiscal As String = TriaDadesFiscals(txtD182Nif.Text)
            If lNomFiscal <> "" Then
                txtD182Nif.Text = pbTriatNif
                txtD182Nom.Text = pbTriatDescripció
                lblNomDadesFiscals.Visible = False
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAssentament_Click(sender As Object, e As EventArgs) Handles btnAssentament.Click

        ' Opens the linked entry detail in consultation mode. The dialog is disposed in Finally
        ' even if setup throws.
        Dim frmA As New frmAssentamentFitxa
        Try
            '--------------
            With frmA
                .mClsComptabilitat = LaActual
                ' The text is implicitly converted. An empty or non-numeric value raises an error,
                ' which is reported by the Catch.
                .mAsdIdDet = txtAsdIdDet.Text
                .mAscIdCap = 0
                .mModeConsulta = True
                .ShowDialog()
            End With
            '--------------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            frmA.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Editing either the NIF or the name re-runs the check, because the label compares the two.
    ''' </summary>
    Private Sub txtD182Nif_LostFocus(sender As Object, e As EventArgs) Handles txtD182Nif.LostFocus
        '-----------
        zVerificarDadesFiscals()
    End Sub
    Private Sub txtD182Nom_LostFocus(sender As Object, e As EventArgs) Handles txtD182Nom.LostFocus
        '-----------
        zVerificarDadesFiscals()
    End Sub
    Private Sub txtD182Número_LostFocus(sender As Object, e As EventArgs) Handles txtD182Número.LostFocus
        Try
            ' CLng rounds any fraction to a whole number, using banker's rounding at .5, so 7.5
            ' becomes 8 and 6.5 becomes 6. Empty or non-numeric text raises an error, which is
            ' reported, and the text is left as typed.
            txtD182Número.Text = CLng(PuntToComa(txtD182Número.Text, True))
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirTxts()
        Try
            Dim mConn As OleDbConnection
            Dim mRstDonació As DataTable
            Dim mRstDonacióDa As OleDbDataAdapter
            Dim mSQL As String
            Dim ClavesIguals As Boolean
            Dim NaturaIguals As Boolean
            Dim IdIguals As Double
            '---------------------
            '-- Inserció
            If mAlta Then
                '----------------------------------------------------
                '-- Últim Id de la Donació per sobre de l'assentament
                mRstDonació = New DataTable
                ' Selects the same entry's detail lines with a lower line number, newest first.
                ' OleDb binds "?" placeholders by position, so the parameters must be added in
                ' this order; their names are ignored.
                mSQL = "SELECT * " &
                        "from AssentDet " &
                        "WHERE AsdIdCap = ? " &
                          "AND AsdLínia < ? " &
                       "ORDER BY AsdLínia  DESC"
                ClavesIguals = False
                NaturaIguals = False
                IdIguals = 0
                Dim Compte As New clsGwCompte
                Dim Nif As String = ""
                '-----------
                mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                mConn.Open()
                Try
                    mRstDonacióDa = New OleDbDataAdapter(mSQL, mConn)
                    mRstDonacióDa.SelectCommand.Parameters.AddWithValue("@AsdIdCap", mClsAssentCap.AscIdCap)
                    mRstDonacióDa.SelectCommand.Parameters.AddWithValue("@AsdLinia", mClsAssentDet.AsdLínia)
                    mRstDonacióDa.Fill(mRstDonació)
                Finally
                    mConn.Dispose()
                End Try
                '----------------
                mClsDonació.Buidar()
                mClsDonació.ClsComptabilitat = LaActual
                mClsDonació.BuscarNouD182Número()
                txtD182Número.Text = mClsDonació.D182Número
                txtD182Id.Text = ""
                txtAscData.Text = mClsAssentCap.AscData
                txtAscDiari.Text = mClsAssentCap.AscDiari
                txtAscNúmero.Text = mClsAssentCap.AscNúmero
                txtAscDataBis.Text = txtAscData.Text
                txtAsdCompte.Text = mClsAssentDet.AsdCompte
                txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                txtAsdControl.Text = mClsAssentDet.AsdControl
                ' The amount is shown with two decimals, and each "Bis" box repeats its source
                ' box.
                txtAsdImport.Text = (Format$(mClsAssentDet.AsdImport, "0.00"))
                txtAsdImportBis.Text = txtAsdImport.Text
                txtAsdIdDet.Text = mClsAssentDet.AsdIdDet
            Else
                '---------------
                mClsDonació.Carregar(LaActual, mD182Id, Nothing)
                With mClsDonació
                    txtD182Número.Text = .D182Número
                    ' A record with no linked detail (D182AsdIdDet = 0) shows an empty date.
                    txtAscData.Text = IIf(.D182AsdIdDet = 0, "", .clsAssentDet.clsAssentCap.AscData)
                    txtD182Id.Text = .D182Id
                    txtD182Nif.Text = .D182Nif
                    txtD182Nom.Text = .D182Nom
                    ' The raw code is shown first and then replaced by the name of the bound row
                    ' whose code matches. If no row matches, the code remains visible.
                    comboProvíncies.Text = .D182Província
                    For Each Fila In comboProvíncies.Items
                        If Fila("ProvCodi") = .D182Província Then
                            comboProvíncies.Text = Fila("ProvNom")
                        End If
                    Next
                    comboClaves.Text = .D182Clave
                    For Each Fila In comboClaves.Items
                        If Fila("ClaveCodi") = .D182Clave Then
                            comboClaves.Text = Fila("ClaveNom")
                        End If
                    Next
                    txtD182NaturalesaDelDeclarat.Text = .D182NaturalesaDelDeclarat
                    txtAsdImport.Text = Format$(.clsAssentDet.AsdImport, "0.00")
                    chkD182EnEspècie.Checked = .D182EnEspècie
                    txtD182Observacions.Text = .D182Observacions
                    txtAscDiari.Text = .clsAssentDet.clsAssentCap.AscDiari
                    txtAscNúmero.Text = .clsAssentDet.clsAssentCap.AscNúmero
                    txtAscDataBis.Text = txtAscData.Text
                    txtAsdCompte.Text = .clsAssentDet.AsdCompte
                    txtAsdDescripció.Text = .clsAssentDet.AsdDescripció
                    txtAsdControl.Text = .clsAssentDet.AsdControl
                    txtAsdImportBis.Text = txtAsdImport.Text
                    txtAsdIdDet.Text = .D182AsdIdDet
                End With
            End If
            ' Runs once after either path so the NIF colour and mismatch label reflect the loaded
            ' values.
            zVerificarDadesFiscals()
            '-------------
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zVerificarDadesFiscals()
        Dim DadesFiscals As clsGwDadesFiscals
        Try
            '--------------
            txtD182Nif.BackColor = txtD182Número.BackColor
            lblNomDadesFiscals.Text = ""
            '-------------------------------
            If txtD182Nif.Text <> "" Then
                '-----------------------
                DadesFiscals = New clsGwDadesFiscals
                With DadesFiscals
                    .Carregar(LaActual, txtD182Nif.Text, Nothing)
                    ' An empty DadFisNif after Carregar means the NIF was not found, and it is
                    ' marked yellow. Otherwise the stored name is shown, but only when it differs
                    ' from the typed name.
                    If .DadFisNif = "" Then
                        txtD182Nif.BackColor = Color.Yellow
                    Else
                        lblNomDadesFiscals.Text = .DadFisNom
                        lblNomDadesFiscals.Visible = (.DadFisNom <> txtD182Nom.Text)
                    End If
                    '-------
                End With
            Else
                ' With an empty NIF, no lookup is made and the label stays hidden.
                lblNomDadesFiscals.Visible = False
            End If
            '-----
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
