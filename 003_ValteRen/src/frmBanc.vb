''' <summary>
''' Windows Forms editor for one bank record. Load fetches the record whose code the caller puts in
''' mBanCodi, fills the text boxes and looks up the descriptions of the two linked ledger accounts.
''' LostFocus handlers tidy each field and refresh read-only calculated boxes, which stay visible
''' only while they differ from what was entered. zActualitzarClsBanc copies the screen back into
''' mClsGwBanc before every save or pending-changes check. btnSortir then saves and closes, and
''' closing the form by any route asks before discarding changes.
''' </summary>
Public Class frmBanc
    ''' <summary>
    ''' Code of the bank to edit; Load reads it, so the caller must set it before the form loads.
    ''' </summary>
    Public mBanCodi As String
    ''' <summary>
    ''' Separate lookup objects for the two account fields, so each keeps its own loaded ComCodi for
    ''' the LostFocus comparisons.
    ''' </summary>
    Private mClsGwCompte As New clsGwCompte
    Private mClsGwDescompte As New clsGwCompte
    ''' <summary>
    ''' Holds the bank record; the form reads it in Load and writes it in zActualitzarClsBanc.
    ''' </summary>
    Private mClsGwBanc As New clsGwBanc

#Region "Load"
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Resp As Long
        ' Copy the screen into the object first, so HiHaCanvisPendents compares what the user sees
        ' now, not the values from Load.
        zActualitzarClsBanc()

        If mClsGwBanc.HiHaCanvisPendents(LaActual) Then
            Resp = AvísCanvisPendents(pbCanvisPendents)
            Select Case Resp
                Case MsgBoxResult.Yes
                    ' Yes saves; if Desar returns False the form stays open. No closes without
                    ' saving. Cancel keeps the form open.
                    If Not mClsGwBanc.Desar(LaActual) Then e.Cancel = True
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel : e.Cancel = True
            End Select
        End If
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts like Tab. The form only sees keys typed in child controls when KeyPreview is
        ' on.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' A Tag holds the translation key; Trad gets the key and the current text. Me.Controls
            ' lists only direct children, so controls inside containers are not translated here.
            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text)
            End If
            For Each MyControl In Me.Controls
                If MyControl.tag <> "" Then
                    MyControl.text = Trad(MyControl.tag, MyControl.text)
                End If
            Next MyControl

            With mClsGwBanc
                .Carregar(LaActual, mBanCodi)
                txtBanCodi.Text = .BanCodi
                txtBanNom.Text = .BanNom
                txtBanIbanPrefix.Text = .BanIbanPrefix
                txtBanCCEntitat.Text = .BanCCEntitat
                txtBanCCOficina.Text = .BanCCOficina
                txtBanCCControl.Text = .BanCCControl
                txtBanCCCompte.Text = .BanCCCompte
                ' The calculated boxes read the text boxes, so they must be refreshed after the
                ' bank-code parts are filled.
                zMostraBanControlCalculat()
                zMostraIbanCalculat()
                txtBanBic.Text = .BanBIC
                txtBanSufix.Text = .BanSufix
                txtBanIdentificadorSEPA.Text = .BanIdentificadorSEPA
                ' Runs only after the suffix and SEPA identifier boxes are filled, because it
                ' compares against them.
                zMostraIdentificadorSepaCalculat()
                txtBanRiscMaxim.Text = Format(.BanRiscMaxim, "0.00")

                txtBanCompte.Text = .BanCompte
                ' Each account code loads its own lookup object, so its description label matches
                ' the stored code.
                mClsGwCompte.Carregar(LaActual, .BanCompte)
                lblCompteDescripció.Text = mClsGwCompte.ComDescripció

                txtBanDescompte.Text = .BanDescompte
                mClsGwDescompte.Carregar(LaActual, .BanDescompte)
                lblDescompteDescripció.Text = mClsGwDescompte.ComDescripció

            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Controls"
    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Try

            ' The four trimmed parts are joined. Only a 20-character result is checked, so 19
            ' characters skips the check and saves straight away.
            Dim X As String = Trim(txtBanCCEntitat.Text) & Trim(txtBanCCOficina.Text) & Trim(txtBanCCControl.Text) & Trim(txtBanCCCompte.Text)
            If Len(X) = 20 Then
                If Not BancBo(X) Then
                    ' The calculated boxes are refreshed before the question, so the user sees the
                    ' computed values next to what was typed. Any answer but Yes returns without
                    ' saving.
                    zMostraBanControlCalculat()
                    zMostraIbanCalculat()
                    If MsgBox(Trad("El codi bancari no sembla correcte,{ES}El código bancario no parece correcto,", "", True) & fCR(1) & Trad("Segur que voler sortir i desar el registre ?{ES}Seguro que desea salir y guardar el registro ?", "", True), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Return
                End If
            End If

            zActualitzarClsBanc()
            mClsGwBanc.Desar(LaActual)
            ' Close raises FormClosing, which copies the fields again and re-checks for pending
            ' changes.
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        Dim mComCodi As String

        ' An empty field opens the picker at 572; an empty return from TriaCompte leaves the field
        ' and label unchanged.
        If txtBanCompte.Text = "" Then
            mComCodi = "572"
        Else
            mComCodi = txtBanCompte.Text
        End If

        mComCodi = TriaCompte(mComCodi)
        If mComCodi <> "" Then
            txtBanCompte.Text = mComCodi
            mClsGwCompte.Carregar(LaActual, mComCodi)
            lblCompteDescripció.Text = mClsGwCompte.ComDescripció
        End If
    End Sub
    Private Sub btnTriaDescompte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaDescompte.Click
        Try

            Dim mComCodi As String

            ' Same flow as btnTriaCompte_Click, but it starts at 520 and updates the discount
            ' account and its own lookup object.
            If txtBanDescompte.Text = "" Then
                mComCodi = "520"
            Else
                mComCodi = txtBanDescompte.Text
            End If

            mComCodi = TriaCompte(mComCodi)
            If mComCodi <> "" Then
                txtBanDescompte.Text = mComCodi
                mClsGwDescompte.Carregar(LaActual, mComCodi)
                lblDescompteDescripció.Text = mClsGwDescompte.ComDescripció
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtBanCompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanCompte.LostFocus
        txtBanCompte.Text = Trim(txtBanCompte.Text)
        ' The account is reloaded only when the trimmed code differs from the loaded ComCodi.
        ' Clearing the field still loads it with an empty code and refreshes the label.
        If txtBanCompte.Text <> mClsGwCompte.ComCodi Then
            mClsGwCompte.Carregar(LaActual, txtBanCompte.Text)
            lblCompteDescripció.Text = mClsGwCompte.ComDescripció
        End If
    End Sub
    Private Sub txtBanDescompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanDescompte.LostFocus
        txtBanDescompte.Text = Trim(txtBanDescompte.Text)
        If txtBanDescompte.Text <> mClsGwDescompte.ComCodi Then
            mClsGwDescompte.Carregar(LaActual, txtBanDescompte.Text)
            lblDescompteDescripció.Text = mClsGwDescompte.ComDescripció
        End If
    End Sub

    Private Sub zMostraBanControlCalculat()
        Try

            Dim X As String = Trim(txtBanCCEntitat.Text) & Trim(txtBanCCOficina.Text) & Trim(txtBanCCControl.Text) & Trim(txtBanCCCompte.Text)
            ' If the parts do not total 20 characters, "?" is shown. That never matches normal
            ' control input, so the box then stays visible.
            If Len(X) = 20 Then
                txtBanControlCalculat.Text = dcBanc(X)
            Else
                txtBanControlCalculat.Text = "?"
            End If
            ' The box is shown only on a mismatch, so an entry that agrees with the computed value
            ' hides it.
            txtBanControlCalculat.Visible = (txtBanControlCalculat.Text <> txtBanCCControl.Text)
        Catch ex As Exception
            MsgBox("zMostraBanControlCalculat" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zMostraIbanCalculat()
        Try

            Dim X As String = Trim(txtBanCCEntitat.Text) & Trim(txtBanCCOficina.Text) & Trim(txtBanCCControl.Text) & Trim(txtBanCCCompte.Text)
            If Len(X) = 20 Then
                ' The country code "ES" is fixed here. The whole dcIBAN result is compared with
                ' the prefix box below.
                txtIbanCalculat.Text = dcIBAN("ES", X)
            Else
                txtIbanCalculat.Text = "?"
            End If
            txtIbanCalculat.Visible = (txtIbanCalculat.Text <> txtBanIbanPrefix.Text)
        Catch ex As Exception
            MsgBox("zMostraIbanCalculat" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zMostraIdentificadorSepaCalculat()
        Try

            ' Both the NIF and the suffix must be non-blank. With suffix 000 and NIF N, the text
            ' is "ES", then the dcIdentificadorSEPA result, then 000, then N. The NIF is checked
            ' trimmed but joined untrimmed.
            If Trim(LaActual.NIF) <> "" And Len(Trim(txtBanSufix.Text)) <> 0 Then
                txtIdentificadorCalculat.Text = "ES" & dcIdentificadorSEPA(LaActual.NIF, "ES") & Trim(txtBanSufix.Text) & LaActual.NIF
            Else
                txtIdentificadorCalculat.Text = "?"
            End If
            ' As with the other calculated boxes, it is visible only when it differs from the
            ' stored identifier. The shown code calls it only from Load.
            txtIdentificadorCalculat.Visible = (txtIdentificadorCalculat.Text <> txtBanIdentificadorSEPA.Text)
        Catch ex As Exception
            MsgBox("zMostraIdentificadorSepaCalculat" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub txtBanRiscMaxim_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanRiscMaxim.LostFocus
        ' Normalises to two decimals through PuntToComa and CDbl, e.g. 1500 becomes 1500 with two
        ' zero decimals. The separator follows the current culture. CDbl raises an exception for
        ' non-numeric text, and this handler has no Try.
        txtBanRiscMaxim.Text = Format(CDbl(PuntToComa(txtBanRiscMaxim.Text, True)), "0.00")
    End Sub
    Private Sub txtBanIbanPrefix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanIbanPrefix.LostFocus
        txtBanIbanPrefix.Text = UCase(Trim(txtBanIbanPrefix.Text))
        ' A prefix change only affects the IBAN comparison, so the check-digit box is not
        ' refreshed.
        zMostraIbanCalculat()
    End Sub
    ''' <summary>
    ''' Each bank-code part refreshes both calculated boxes, because both are built from all four
    ''' parts.
    ''' </summary>
    Private Sub txtBanCCEntitat_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanCCEntitat.LostFocus
        txtBanCCEntitat.Text = Trim(txtBanCCEntitat.Text)
        zMostraBanControlCalculat()
        zMostraIbanCalculat()
    End Sub
    Private Sub txtBanCCOficina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanCCOficina.LostFocus
        txtBanCCOficina.Text = Trim(txtBanCCOficina.Text)
        zMostraBanControlCalculat()
        zMostraIbanCalculat()
    End Sub
    Private Sub txtBanCCControl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanCCControl.LostFocus
        txtBanCCControl.Text = Trim(txtBanCCControl.Text)
        zMostraBanControlCalculat()
        zMostraIbanCalculat()
    End Sub
    Private Sub txtBanCCCompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanCCCompte.LostFocus
        txtBanCCCompte.Text = Trim(txtBanCCCompte.Text)
        zMostraBanControlCalculat()
        zMostraIbanCalculat()
    End Sub
    Private Sub txtBanBic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanBic.LostFocus
        txtBanBic.Text = UCase(Trim(txtBanBic.Text))
    End Sub
#End Region

#Region "Funcions"
    ''' <summary>
    ''' Fields are trimmed on the way into the object. BanRiscMaxim gets the box text as it is, and
    ''' the calculated boxes are never copied back.
    ''' </summary>
    Private Sub zActualitzarClsBanc()
        With mClsGwBanc
            .BanCodi = Trim(txtBanCodi.Text)
            .BanNom = Trim(txtBanNom.Text)
            .BanRiscMaxim = txtBanRiscMaxim.Text
            .BanCompte = Trim(txtBanCompte.Text)
            .BanDescompte = Trim(txtBanDescompte.Text)
            .BanIbanPrefix = Trim(txtBanIbanPrefix.Text)
            .BanCCEntitat = Trim(txtBanCCEntitat.Text)
            .BanCCOficina = Trim(txtBanCCOficina.Text)
            .BanCCControl = Trim(txtBanCCControl.Text)
            .BanCCCompte = Trim(txtBanCCCompte.Text)
            .BanBIC = Trim(txtBanBic.Text)
            .BanSufix = Trim(txtBanSufix.Text)
            .BanIdentificadorSEPA = Trim(txtBanIdentificadorSEPA.Text)
        End With
    End Sub

#End Region

End Class
