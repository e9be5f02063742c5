Public Class frmBalEstruEditLin
    'Variables públiques que s'han d'informar des de "l'invocador" del formulari
    Public mEstrDetId As Long
    Public mCostos As Boolean
    Private mClsEstruBalDet As New clsGwEstruBalDet
    ''' <summary>
    ''' True from Load until the end of Shown. While it is set, zBloquejarCamps does nothing, so a
    ''' combo event raised while the record is loading cannot empty the account just read.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Set in FormClosing so that TxtCompte_LostFocus skips account validation while the form is
    ''' closing.
    ''' </summary>
    Private mSortir As Boolean = False

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Desar dimensions del formulari
            FormSettingsDesar(Name, Left, Top, Width, Height)
            'Bandera de sortida de formulari en marxa
            mSortir = True
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so Enter pressed in any control moves to the next field.
        If e.KeyChar = Chr(Keys.Return) Then
            e.Handled = True : System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            'Carregar les dimensions del formulari
            mPrimeraActivació = True
            mSortir = False
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            'Idioma
            If pbIdiomaActual <> "CA" Then
                If Tag <> "" Then Text = Trad(Tag, Text) 'Títol del formulari
                'Recorrem els controls continguts en l'objecte tipus formulari, TOTS ELS CONTROLS HAN DE TENIR INFORMAT EL CAMP TAG ( tag="" a $T$ de la taula de tradduccions)
                For Each ctrl In Controls
                    'Només traduirà els objectes que tinguin algo informat a la propietat TAG
                    If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text)
                    'Cerca els controls de tipus group que es diguin mGroup (poden estar a 1 nivell, NO_ESPECIFICAR al tag només de text a les etiquetes dels GROUP)
                    If LCase(Microsoft.VisualBasic.Left(ctrl.name, 5)) = "group" Then
                        'Si es de tipus mGroup entra al seu SubMenú que heretetarà les PropertiPages i les recorrem
                        For Each ctrlgrup In ctrl.Controls
                            If ctrlgrup.tag <> "" Then ctrlgrup.text = Trad(ctrlgrup.tag, ctrlgrup.text)
                        Next ctrlgrup
                    End If
                Next ctrl
            End If

            'Carregar combo
            With comboTipus.Items
                ' Blank first item. An empty type matches it in zPosicionarCombo, because Left("",
                ' 3) is "".
                .Add("")
                ' COM and ACT share one text, and zBloquejarCamps unlocks the account for both.
                .Add("COM" & "  " & Trad(3400.301, "Saldo Actual d'un compte"))
                .Add("ACT" & "  " & Trad(3400.301, "Saldo Actual d'un compte"))
                .Add("OBE" & "  " & Trad(3400.302, "Saldo d'Obertura d'un Compte"))
                .Add("ANU" & "  " & Trad(3400.303, "Moviment Anual d'un compte. [Saldo Actual] - [Obertura]"))
                .Add("MES" & "  " & Trad(3400.304, "Saldo Mensual d'un compte. [Mes Actual]-[Mes Anterior]"))
                .Add("ENT" & "  " & Trad(3400.305, "Entrada Manual d'un valor"))
                .Add("TT0" & "  " & Trad(3400.311, "Total general.  Suma de {TT1}"))
                .Add("TT1" & "  " & Trad(3400.312, "Total nivell 1. Suma de {TT2}"))
                .Add("TT2" & "  " & Trad(3400.313, "Total nivell 2. Suma de {TT3}"))
                .Add("TT3" & "  " & Trad(3400.314, "Total nivell 3. Suma de {TT4}"))
                .Add("TT4" & "  " & Trad(3400.315, "Total nivell 4. Suma de {TT5}"))
                .Add("TT5" & "  " & Trad(3400.316, "Total nivell 5."))
                .Add("TX0" & "  " & Trad(3400.321, "Text ressaltat a nivell 0"))
                .Add("TX1" & "  " & Trad(3400.322, "Text ressaltat a nivell 1"))
                .Add("TX2" & "  " & Trad(3400.323, "Text ressaltat a nivell 2"))
                .Add("TX3" & "  " & Trad(3400.324, "Text ressaltat a nivell 3"))
                .Add("FFF" & "  " & Trad(3400.331, "Salt de pàgina"))
            End With

        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Carregar els valors
        Me.lblEstruDetId.Text = mEstrDetId
        mClsEstruBalDet.Carregar(LaActual, mEstrDetId, mCostos)
        With mClsEstruBalDet
            Me.txtLínia.Text = .EstrDetLínia
            Me.txtTipus.Text = .EstrDetTipus
            Me.txtCompte.Text = .EstrDetCompte
            Me.txtDescripció.Text = .EstrDetDescripció
            Me.txtFormat.Text = .EstrDetFormat
            'Format : Invertir signe (I), Ocultar (O)
            Me.chkInvertirSigne.Checked = InStr(.EstrDetFormat, "I") <> 0
            Me.chkOcultar.Checked = InStr(.EstrDetFormat, "O") <> 0
            zPosicionarCombo(.EstrDetTipus)
        End With
        ' Must be cleared before zBloquejarCamps, or that call would return without locking
        ' anything.
        mPrimeraActivació = False
        zBloquejarCamps()
    End Sub

    Private Sub BtnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        ' The format is rebuilt from the two checkboxes only. For example, both checked gives
        ' "IO". Any other letters loaded into txtFormat are not saved back.
        Dim xFormat As String = ""
        If Me.chkInvertirSigne.Checked = True Then xFormat = "I"
        If Me.chkOcultar.Checked = True Then xFormat = xFormat & "O"
        With mClsEstruBalDet
            .EstrDetLínia = Me.txtLínia.Text
            ' The type is cut to its 3-letter code, the same code the combo items start with.
            .EstrDetTipus = Trim(Microsoft.VisualBasic.Left(Me.txtTipus.Text, 3))
            .EstrDetCompte = Me.txtCompte.Text
            .EstrDetDescripció = Me.txtDescripció.Text
            .EstrDetFormat = xFormat
            ' If Desar returns False, the form stays open with the user's values.
            If .Desar(LaActual, mCostos) Then
                Close()
            End If
        End With
    End Sub

    Private Sub zPosicionarCombo(ByVal xTipus As String)
        Me.comboTipus.Text = ""
        For Each mElement As String In Me.comboTipus.Items
            ' Compares the first three characters case-insensitively. If nothing matches, the
            ' combo is left blank.
            If LCase(Microsoft.VisualBasic.Left(mElement, 3)) = LCase(xTipus) Then
                Me.comboTipus.Text = mElement
                Exit For
            End If
        Next mElement
    End Sub

    Private Sub TxtTipus_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipus.Validated
        zPosicionarCombo(Me.txtTipus.Text)
        zBloquejarCamps()
    End Sub

    Private Sub ComboTipus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboTipus.SelectedIndexChanged
        'Ha triat un element
        Me.txtTipus.Text = Microsoft.VisualBasic.Left(Me.comboTipus.Text, 3)
        zBloquejarCamps()
    End Sub

    Private Sub BtnTriaCompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        'Evento de botón Triar Compte
        Try
            Dim xCompte As String = TriaCompte(txtCompte.Text)
            If xCompte = "" Then
                'Se ha salido sin realizar ninguna selección
            Else
                'Ha seleccionado un compte
                Me.txtCompte.Text = xCompte
                ' Focus and then Tab, so that TxtCompte_LostFocus runs and fills in the account
                ' name.
                Me.txtCompte.Focus()
                Windows.Forms.SendKeys.Send("{TAB}")
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub TxtCompte_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompte.GotFocus
        If txtCompte.ReadOnly = True Then
            'Saltarets camps inactius enfocats pel mode tab.
            Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCompte_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCompte.TextChanged

    End Sub

    Private Sub TxtCompte_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompte.LostFocus
        'Validació del compte
        If mSortir = True Then Exit Sub
        Try
            '  ------------------------------------------------
            '  Perdre el focus del camp de compte
            '  ------------------------------------------------
            txtCompte.Text = Trim(txtCompte.Text)
            txtCompte.Text = LaActual.ExpandirCodiCompte(txtCompte.Text)
            If txtCompte.Text <> "" Then
                If zComprovarCompte(txtCompte.Text, , ,) Then
                    Dim nCompte As New clsGwCompte
                    nCompte.Carregar(LaActual, txtCompte.Text)
                    lblNomCompte.Text = nCompte.ComDescripció
                Else
                    lblNomCompte.Text = ""
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zBloquejarCamps()
        'Bloquejar els camps inactius
        If mPrimeraActivació Then Exit Sub
        ' These codes must match the combo entries that need an account. Any other type, including
        ' blank, empties the account on every call.
        Select Case txtTipus.Text
            Case "COM", "ACT", "ANU", "OBE", "MES"
                'Estan continguts en canvi s'ha de desblocar el camp de compte
                Me.txtCompte.ReadOnly = False
                Me.btnTriaCompte.Visible = True
            Case Else
                'No estan actius, s'ha de bloquejar el camp de compte
                Me.txtCompte.Text = ""
                Me.txtCompte.ReadOnly = True
                Me.btnTriaCompte.Visible = False
                Me.lblNomCompte.Text = ""
        End Select
    End Sub

End Class
