''' <summary>
''' Password prompt that checks the typed text against expected passwords held in lblPassword and
''' lblPassword2, with lblTipus giving the access type; these labels are read but never filled here.
''' Load resets the shared pb result variables and translates captions, and the first activation
''' focuses the box. Accept or Enter runs zAcceptar, which reports success, the access level or the
''' rejected text through those shared variables, then closes the form.
''' </summary>
Public Class frmPassword
    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag limits the setup to the first
    ''' activation after Load.
    ''' </summary>
    Dim wPrimeraActivació As Boolean
    Private Sub frmPassword_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If wPrimeraActivació Then
            ' The hint appears only for type "EC" when the second password is an empty string.
            lblEnBlancConsulta.Visible = lblTipus.Text = "EC" And lblPassword2.Text = ""
            txtPassword.Focus()
            wPrimeraActivació = False
        End If
    End Sub

    Private Sub frmPassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPassword.Visible = False
        lblPassword2.Visible = False
        txtPassword.Text = ""
        wPrimeraActivació = True
        pbTriat = False
        pbPasswordEntrat = False
        pbPasswordErroni = ""

        ' For language "CA" the designed captions are kept; otherwise every tagged control is
        ' passed to Trad with its Tag as the key.
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each c In Me.Controls
                If c.tag <> "" Then
                    c.text = Trad(c.tag, c.text, False)
                End If
            Next
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = vbCr Then
            zAcceptar()
            e.Handled = True
        End If
        ' Escape closes without setting pbTriat, exactly like Cancel.
        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub


    Sub zAcceptar()
        pbPasswordErroni = ""
        Dim wMissatgeError As String
        wMissatgeError = Trad(60.006, "Accés denegat", False)
        ' A fixed literal reveals both expected-password labels and leaves the form open without
        ' accepting.
        If txtPassword.Text = "<MASTER_PASSWORD>" Then
            lblPassword.Visible = True
            lblPassword2.Visible = True
        Else
            ' Pads or cuts to 8 characters and uppercases, so "abc" becomes "ABC" plus 5 spaces,
            ' and the box keeps that form.
            txtPassword.Text = UCase(Strings.Left(txtPassword.Text & Space(8), 8))
            If txtPassword.Text = UCase(lblPassword.Text) Then
                pbTriat = True
                pbPasswordEntrat = chkRecordar.Checked
            Else
                If lblTipus.Text = "EC" Then
                    ' The second password also matches when trimmed in its exact case; success
                    ' lowers the type to "C" for query-only use.
                    If txtPassword.Text = UCase(lblPassword2.Text) Or Trim(txtPassword.Text) = lblPassword2.Text Then
                        pbTriat = True
                        pbPasswordEntrat = chkRecordar.Checked
                        lblTipus.Text = "C"
                        LaActual.OpcióNomésConsulta = True
                    Else
                        ' Blank input is recorded as "en blanc" rather than as spaces.
                        If Trim(txtPassword.Text) = "" Then pbPasswordErroni = "en blanc" Else pbPasswordErroni = txtPassword.Text
                        MsgBox(wMissatgeError)
                    End If
                Else
                    If Trim(txtPassword.Text) = "" Then pbPasswordErroni = "en blanc" Else pbPasswordErroni = txtPassword.Text
                    MsgBox(wMissatgeError)
                End If
            End If
            ' An "EC" user matching the first password gets "E"; matching the second gets "C"
            ' because lblTipus was changed.
            If pbTriat Then
                If lblTipus.Text = "C" Then pbPasswordEntratEC = "C"
                If lblTipus.Text = "E" Or lblTipus.Text = "EC" Then pbPasswordEntratEC = "E"
            End If
            ' Failures close too, so each showing allows one attempt.
            Me.Close()
        End If
    End Sub

End Class
