' Handles the keyboard and focus events of the fields of one entry line in this editor: account,
' cost centre, document reference, description, control, D/H side, amount, txtPressupost and
' txtPartida. Most text boxes follow the same rules. Ctrl+Enter or Ctrl+F12 copies the value from
' the previous line held in mClsLíniaAnterior. F2 to F12 paste preset texts from
' LaActual.TeclesDeFunció, F1 opens a picker, and Enter becomes Tab. GotFocus selects the text and
' shows hint labels, while LostFocus hides them and validates or normalises the value. mF1Actiu is
' raised while the cost-centre picker runs so that LostFocus checks on account and cost centre are
' skipped until it returns.
Imports System.Reflection.MethodBase
Imports System.Data.OleDb

Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ctrl+Enter and Ctrl+F12 restore the previous line's reference, and unmodified F2 to F12
    ''' insert a preset text. Ctrl+F12 only reaches the first branch, because the second one
    ''' excludes Control.
    ''' </summary>
    Private Sub txtAsdRefDocument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAsdRefDocument.KeyDown
        Try
            ' And binds tighter than Or, so this reads as (Enter with Ctrl) or (F12 with Ctrl).
            If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then 'Recuperar el valor anterior
                txtAsdRefDocument.Text = mClsLíniaAnterior.AsdRefDocument
                txtAsdRefDocument.Focus()
            End If
            If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
                ' Keys.F1 is 112, so F2 (113) maps to index 0 and F12 (123) to index 10. The
                ' preset replaces the whole text, and the caret is then put at its end.
                txtAsdRefDocument.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
                txtAsdRefDocument.Select(txtAsdRefDocument.Text.Length, 0)
            End If
        Catch ex As Exception
            ' Errors are not passed on; they are shown in a message box with the form and method
            ' name.
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+Enter or Ctrl+F12 looks up the Pressupost code for the previous line's PreId, F1 opens
    ''' the picker, and F2 to F12 insert presets.
    ''' </summary>
    Private Sub txtPressupost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPressupost.KeyDown
        Dim SQL As String
        Dim ObjecteVariant As Object
        Dim CodiPressupost As String
        Try
            If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then 'Recuperar el valor anterior
                Dim EWSC As New OleDbCommand
                Dim ConnexióBBDD As New OleDbConnection(LaActual.CadenaConnexió)
                ConnexióBBDD.Open()
                ' OLE DB parameters are positional, so the ? is filled by the single value added
                ' below whatever name it is given.
                SQL = "SELECT pr.Precodi FROM Pressupost pr WHERE pr.PreId = ?"
                EWSC = New OleDbCommand(SQL, ConnexióBBDD)
                EWSC.Parameters.AddWithValue("@PreId", mClsLíniaAnterior.PreId)
                ' ExecuteScalar returns the first column of the first row, or Nothing when no row
                ' matches. Both DBNull and Nothing leave CodiPressupost unset, so the box ends up
                ' empty.
                ObjecteVariant = EWSC.ExecuteScalar
                If Not IsDBNull(ObjecteVariant) And Not IsNothing(ObjecteVariant) Then CodiPressupost = CType(ObjecteVariant, String)
                txtPressupost.Text = CodiPressupost
                txtPressupost.Focus()
                ConnexióBBDD.Close()
                ConnexióBBDD.Dispose()
            End If
            If e.KeyCode = Keys.F1 Then 'Tria
                ' F1 reuses the picker button's handler and passes the key event on as its
                ' arguments.
                Me.btnTriaPressupost1_Click_1(sender, e)
            End If
            If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
                txtPressupost.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
                txtPressupost.Select(txtPressupost.Text.Length, 0)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Same shortcuts as txtPressupost, but the previous value is found through the previous line's
    ''' PrePParId.
    ''' </summary>
    Private Sub txtPartida_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPartida.KeyDown
        Dim SQL As String
        Dim ObjecteVariant As Object
        Dim CodiPartida As String
        Try
            If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then 'Recuperar el valor anterior
                Dim EWSC As New OleDbCommand
                Dim ConnexióBBDD As New OleDbConnection(LaActual.CadenaConnexió)
                ConnexióBBDD.Open()
                ' Searches AssentDet rows carrying the previous line's PrePParId and takes ParCodi
                ' from the joined Partides row. With no such AssentDet row the scalar is Nothing,
                ' and with no joined Partides row it is DBNull.
                SQL = "SELECT p.ParCodi FROM  AssentDet ad LEFT JOIN Partides p ON ad.PrePParId = p.ParId" & " WHERE ad.PrePParId  = ?"
                EWSC = New OleDbCommand(SQL, ConnexióBBDD)
                EWSC.Parameters.AddWithValue("@PrePParId", mClsLíniaAnterior.PrePParId)
                ObjecteVariant = EWSC.ExecuteScalar
                If Not IsDBNull(ObjecteVariant) And Not IsNothing(ObjecteVariant) Then CodiPartida = CType(ObjecteVariant, String)
                ConnexióBBDD.Close()
                ConnexióBBDD.Dispose()
                ' The connection is closed before the text is written, so focus events raised by
                ' these two lines run without it.
                txtPartida.Text = CodiPartida
                txtPartida.Focus()
            End If
            If e.KeyCode = Keys.F1 Then 'Tria
                Me.btnTriaPartida1_Click(sender, e)
            End If
            If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
                txtPartida.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
                txtPartida.Select(txtPartida.Text.Length, 0)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtAsdRefDocument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdRefDocument.GotFocus
        txtAsdRefDocument.SelectAll()
        lblCtrlReturnRD.Visible = True
    End Sub

    ''' <summary>
    ''' Enter is marked handled so the box does not process it, and a Tab is sent to move to the
    ''' next control in tab order.
    ''' </summary>
    Private Sub txtAsdCompte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdCompte.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txt_KeyPressupost(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPressupost.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtPartida_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPartida.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtAsdRefDocuemnt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdRefDocument.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Normalises the typed account with ExpandirCodiCompte. It validates only when the account
    ''' differs from mCompte, no picker is active, and focus did not move to btnTriaCompte, which
    ''' handles the choice itself.
    ''' </summary>
    Private Sub txtAsdCompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdCompte.LostFocus
        Try
            Dim Cal_Tornar_Escriure As Boolean = False
            txtAsdCompte.Text = LaActual.ExpandirCodiCompte(txtAsdCompte.Text)
            If txtAsdCompte.Text <> mCompte And Not mF1Actiu And Me.ActiveControl.Name <> "btnTriaCompte" Then
                ' A valid account shows its description and final balance and refreshes the
                ' cost-centre display. A failed check keeps focus in the box, clears both labels
                ' and marks the picker to be opened.
                If zComprovarCompte(txtAsdCompte.Text, True, True, "", "", True) Then
                    Dim CompteTemp As clsGwCompte = New clsGwCompte
                    CompteTemp.Carregar(LaActual, txtAsdCompte.Text, Nothing)
                    lblNomCompte.Text = CompteTemp.ComDescripció
                    lblSaldo.Text = Format(CompteTemp.ComSaldoFinal, LaActual.NumFormat)
                    wVisualitzarCentre(txtAsdCompte.Text, txtAsdCentreCost.Text)
                Else 'No existeix
                    txtAsdCompte.Focus()
                    Cal_Tornar_Escriure = True
                    lblNomCompte.Text = ""
                    lblSaldo.Text = ""
                End If
            End If
            lblCtrlReturnCm.Visible = False
            ' The picker is opened only at the end, after the hint label is hidden.
            If Cal_Tornar_Escriure Then btnTriaCompte_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the hint label does what Ctrl+Enter does in the box: it copies the previous line's
    ''' description.
    ''' </summary>
    Private Sub lblCtrlReturnDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnDesc.Click
        txtAsdDescripció.Text = mClsLíniaAnterior.AsdDescripció
        txtAsdDescripció.Focus()
    End Sub

    Private Sub txtAsdDescripció_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDescripció.GotFocus
        txtAsdDescripció.SelectAll()
        lblCtrlReturnDesc.Visible = True
    End Sub

    Private Sub txtAsdDescripció_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAsdDescripció.KeyDown
        ' Unlike the reference box, these shortcuts do not refocus, because the box already has
        ' focus when its key event fires.
        If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then
            txtAsdDescripció.Text = mClsLíniaAnterior.AsdDescripció
        End If
        If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
            txtAsdDescripció.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
            txtAsdDescripció.Select(txtAsdDescripció.Text.Length, 0)
        End If
    End Sub

    Private Sub txtAsdDescripció_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdDescripció.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The hint label is visible only while the description box has focus.
    ''' </summary>
    Private Sub txtAsdDescripció_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDescripció.LostFocus
        lblCtrlReturnDesc.Visible = False
    End Sub

    Private Sub lblCtrlReturnC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnC.Click
        txtAsdControl.Text = mClsLíniaAnterior.AsdControl
        txtAsdControl.Focus()
    End Sub

    Private Sub txtAsdControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdControl.GotFocus
        txtAsdControl.SelectAll()
        lblCtrlReturnC.Visible = True
    End Sub

    Private Sub txtAsdControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAsdControl.KeyDown
        If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then
            txtAsdControl.Text = mClsLíniaAnterior.AsdControl
        End If
        If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
            txtAsdControl.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
            txtAsdControl.Select(txtAsdControl.Text.Length, 0)
        End If
    End Sub

    Private Sub txtAsdControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdControl.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtAsdRefDocument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdRefDocument.LostFocus
        lblCtrlReturnRD.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles the side; DH also sends a Tab, so focus moves on.
    ''' </summary>
    Private Sub btnDH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDH.Click
        txtAsdDH.Text = DH()
    End Sub

    ''' <summary>
    ''' Selecting everything on click makes the next typed key replace the side.
    ''' </summary>
    Private Sub txtAsdDH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDH.Click
        txtAsdDH.SelectAll()
        lblEspai.Visible = True
    End Sub

    Private Sub txtAsdDH_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDH.DoubleClick
        txtAsdDH.Text = DH()
    End Sub

    Private Sub txtAsdDH_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDH.GotFocus
        ' An empty side defaults to D when the box is entered.
        If txtAsdDH.Text = "" Then
            txtAsdDH.Text = "D"
        End If
        txtAsdDH.SelectAll()
        lblEspai.Visible = True
    End Sub

    Private Sub txtAsdDH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdDH.KeyPress
        ' Every typed character is upper-cased, so d and h are accepted, and a space is replaced
        ' by the opposite of the current side. Other characters still reach the box and are
        ' rejected on LostFocus.
        Dim aux As String = UCase(e.KeyChar)
        If aux = " " Then aux = DH()
        e.KeyChar = aux
        ' Enter is then swallowed and turned into Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtAsdDH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdDH.LostFocus
        ' Only D or H may leave the box. Anything else beeps, shows a message, resets to D and
        ' takes focus back.
        If txtAsdDH.Text <> "D" And txtAsdDH.Text <> "H" Then
            Beep()
            MsgBox("D / H")
            txtAsdDH.Text = "D"
            txtAsdDH.Focus()
        End If
        lblEspai.Visible = False
    End Sub

    ''' <summary>
    ''' Returns D when the box holds H and H otherwise, empty text included. Every call also queues
    ''' a Tab, so the caller's field loses focus after the toggle.
    ''' </summary>
    Private Function DH() As String
        DH = IIf(txtAsdDH.Text = "H", "D", "H")
        SendKeys.Send("{TAB}")
    End Function

    Private Sub btnQuadre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuadre.Click
        zQuadre()
    End Sub

    Private Sub lblCtrlReturnImp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnImp.Click
        ' Same as Ctrl+Enter in the amount box: copies the previous line's amount and returns
        ' focus.
        txtAsdImport.Text = mClsLíniaAnterior.AsdImport
        txtAsdImport.Focus()
    End Sub

    Private Sub txtAsdImport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdImport.GotFocus
        txtAsdImport.SelectAll()
        ' Shows the three hint labels of the amount box; LostFocus hides all three.
        lblFletxaEsquerra.Visible = True
        lblCtrl.Visible = True
        lblCtrlReturnImp.Visible = True
    End Sub

    Private Sub txtAsdImport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAsdImport.KeyDown
        If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then txtAsdImport.Text = mClsLíniaAnterior.AsdImport
        ' Ctrl+Backspace runs zQuadre from the amount box.
        If e.KeyCode = Keys.Back And e.Control Then zQuadre()
    End Sub

    Private Sub txtAsdImport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdImport.KeyPress
        ' Ctrl+Backspace also arrives here as character 127. It is overwritten so that it is not
        ' inserted into the amount as typed.
        If Asc(e.KeyChar) = 127 Then
            e.KeyChar = ""
        Else
            If e.KeyChar = ChrW(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trims the amount and turns empty text into 0. Otherwise the text goes through PuntToComa and
    ''' CDbl and is formatted with thousands grouping and two decimals, so a parsed 1234.5 shows as
    ''' 1,234.50 with the culture's separators. Text that CDbl cannot parse throws; the error is
    ''' reported and the hint labels stay visible because the hiding lines are skipped.
    ''' </summary>
    Private Sub txtAsdImport_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdImport.LostFocus
        Try
            txtAsdImport.Text = Trim(txtAsdImport.Text)
            If Len(txtAsdImport.Text) = 0 Then
                txtAsdImport.Text = 0
            Else
                txtAsdImport.Text = Format(CDbl(PuntToComa(txtAsdImport.Text, False)), "#,0.00")
            End If
            lblFletxaEsquerra.Visible = False
            lblCtrl.Visible = False
            lblCtrlReturnImp.Visible = False
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cost-centre picker starting from the current text. mF1Actiu stays True meanwhile,
    ''' so LostFocus handlers fired by the dialog skip their checks.
    ''' </summary>
    Private Sub btnTriaCentreCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreCost.Click
        Try
            Dim Cal_Tornar_Escriure As Boolean = False
            mF1Actiu = True
            Dim ClsCentre As New clsGwCentreCost
            mCentre = TriaCentre(txtAsdCentreCost.Text)
            ' An empty result from TriaCentre is treated as a cancel, and nothing is changed.
            If mCentre <> "" Then
                If zComprovarCentre(mCentre, False, True, "") Then
                    ClsCentre.Carregar(LaActual, mCentre, Nothing)
                    ' For a blocked centre, the # in the translated text is replaced by the code
                    ' and description. mCentre goes back to the box's text, and the picker is
                    ' reopened.
                    If ClsCentre.CenBloquejat Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & ClsCentre.CenDescripció), MsgBoxStyle.Exclamation)
                        mCentre = txtAsdCentreCost.Text
                        txtAsdCentreCost.Focus()
                        Cal_Tornar_Escriure = True
                    Else
                        txtAsdCentreCost.Text = mCentre
                        lblNomCentre.Text = ClsCentre.CenDescripció
                        ' On success the code and name are shown, and Tab moves past the centre
                        ' box before the centre display is refreshed.
                        SendKeys.Send("{TAB}")
                        wVisualitzarCentre(txtAsdCompte.Text, txtAsdCentreCost.Text)
                    End If
                Else
                    txtAsdCentreCost.Focus()
                    lblNomCentre.Text = ""
                    Cal_Tornar_Escriure = True
                End If
            End If
            mF1Actiu = False
            ' The retry is a recursive call made after mF1Actiu is cleared. It repeats until a
            ' valid, unblocked centre is picked or the picker returns empty.
            If Cal_Tornar_Escriure Then Me.btnTriaCentreCost_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub lblCtrlReturnCentr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnCentr.Click
        txtAsdCentreCost.Text = mClsLíniaAnterior.AsdCentreCost
        txtAsdCentreCost.Focus()
    End Sub

    Private Sub lblCtrlReturnRD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnRD.Click
        txtAsdRefDocument.Text = mClsLíniaAnterior.AsdRefDocument
        txtAsdRefDocument.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup as Ctrl+Enter in txtPressupost. The Finally block closes and disposes the
    ''' connection on both success and failure.
    ''' </summary>
    Private Sub lblCtrlReturnPre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnPre.Click
        Dim SQL As String
        Dim EWSC As New OleDbCommand
        Dim ConnexióBBDD As New OleDbConnection(LaActual.CadenaConnexió)
        Try
            ConnexióBBDD.Open()
            SQL = "SELECT pr.Precodi FROM Pressupost pr WHERE pr.PreId = ?"
            EWSC = New OleDbCommand(SQL, ConnexióBBDD)
            EWSC.Parameters.AddWithValue("@PreId", mClsLíniaAnterior.PreId)
            Dim ObjecteVariant As Object = EWSC.ExecuteScalar
            Dim CodiPressupost As String = Nothing
            ' Nothing from ExecuteScalar passes this test, and CType leaves CodiPressupost as
            ' Nothing, so the box is emptied.
            If Not IsDBNull(ObjecteVariant) Then CodiPressupost = CType(ObjecteVariant, String)
            txtPressupost.Text = CodiPressupost
            txtPressupost.Focus()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ConnexióBBDD.Close()
            ConnexióBBDD.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as Ctrl+Enter in txtPartida, with the connection released in Finally.
    ''' </summary>
    Private Sub lblCtrlReturnPar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCtrlReturnPar.Click
        Dim SQL As String
        Dim EWSC As New OleDbCommand
        Dim ConnexióBBDD As New OleDbConnection(LaActual.CadenaConnexió)
        Try
            ConnexióBBDD.Open()
            SQL = "SELECT p.ParCodi FROM  AssentDet ad LEFT JOIN Partides p ON ad.PrePParId = p.ParId" & " WHERE ad.PrePParId  = ?"
            EWSC = New OleDbCommand(SQL, ConnexióBBDD)
            EWSC.Parameters.AddWithValue("@PrePParId", mClsLíniaAnterior.PrePParId)
            Dim ObjecteVariant As Object = EWSC.ExecuteScalar
            Dim CodiPartida As String = Nothing
            If Not IsDBNull(ObjecteVariant) Then CodiPartida = CType(ObjecteVariant, String)
            txtPartida.Text = CodiPartida
            txtPartida.Focus()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ConnexióBBDD.Close()
            ConnexióBBDD.Dispose()
        End Try
    End Sub

    Private Sub txtAsdCentreCost_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdCentreCost.GotFocus
        ' Remembers the code on entry; LostFocus overwrites it with the trimmed, upper-cased text.
        mCentre = txtAsdCentreCost.Text
        txtAsdCentreCost.SelectAll()
        lblCtrlReturnCentr.Visible = True
    End Sub

    Private Sub txtAsdCentreCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAsdCentreCost.KeyDown
        If e.KeyCode = Keys.Enter And e.Control Or e.KeyCode = Keys.F12 And e.Control Then
            txtAsdCentreCost.Text = mClsLíniaAnterior.AsdCentreCost
        End If
        ' F1 opens the cost-centre picker.
        If e.KeyCode = Keys.F1 Then btnTriaCentreCost_Click(sender, e)
        If e.KeyCode >= Keys.F2 And e.KeyCode <= Keys.F12 And Not e.Shift And Not e.Control Then
            txtAsdCentreCost.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
            txtAsdCentreCost.Select(txtAsdCentreCost.Text.Length, 0)
        End If
    End Sub

    Private Sub txtAsdCentreCost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdCentreCost.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Checks a non-empty centre unless the picker is running or focus went to btnTriaCentreCost.
    ''' An empty box only clears the centre name.
    ''' </summary>
    Private Sub txtAsdCentreCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdCentreCost.LostFocus
        Try
            Dim Cal_Tornar_Escriure As Boolean = False
            mCentre = Trim(UCase(txtAsdCentreCost.Text))
            If Len(mCentre) > 0 And Not mF1Actiu And Me.ActiveControl.Name <> "btnTriaCentreCost" Then
                ' Existence is checked on the raw text, but the record is loaded with the trimmed,
                ' upper-cased mCentre.
                If zComprovarCentre(txtAsdCentreCost.Text, False, True, "") Then
                    Dim ClsCentre As New clsGwCentreCost
                    ClsCentre.Carregar(LaActual, mCentre, Nothing)
                    ' A blocked or unknown centre keeps focus and reopens the picker once the hint
                    ' label is hidden.
                    If ClsCentre.CenBloquejat Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & ClsCentre.CenDescripció), MsgBoxStyle.Exclamation)
                        txtAsdCentreCost.Focus()
                        Cal_Tornar_Escriure = True
                    Else
                        lblNomCentre.Text = ClsCentre.CenDescripció
                        wVisualitzarCentre(txtAsdCompte.Text, txtAsdCentreCost.Text)
                    End If
                Else
                    Cal_Tornar_Escriure = True
                    lblNomCentre.Text = ""
                    txtAsdCentreCost.Focus()
                End If
            Else
                lblNomCentre.Text = ""
            End If
            lblCtrlReturnCentr.Visible = False
            If Cal_Tornar_Escriure Then btnTriaCentreCost_Click(sender, e)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving txtPressupost hides its hint label and refreshes the related display; txtPartida
    ''' below works the same way.
    ''' </summary>
    Private Sub txtPressupost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPressupost.LostFocus
        lblCtrlReturnPre.Visible = False
        wVisualitzarPressupost()
    End Sub

    Private Sub txtPartida_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartida.LostFocus
        lblCtrlReturnPar.Visible = False
        wVisualitzarPartida()
    End Sub

End Class
