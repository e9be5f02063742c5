' Edits the cost-centre code of one budget-centre row. Load takes whatever code is already in
' txtAsdCentreCost as the starting code, and the public mPreCenId names the row being edited. The
' code can be typed, in which case LostFocus validates it, or chosen with btnTriaCentreCost; both
' paths reopen the picker on an unknown or blocked centre. On exit, btnSortir_Click checks that
' the code exists in Centres and is unused elsewhere in the row's budget, then saves through
' Desar1. Unless an exception occurs, the form then closes, whether or not the save ran.
Imports System.Data.OleDb
Imports System.Drawing.Image

Public Class frmPressupostCentreFitxaM
    ''' <summary>
    ''' mPreCenId must convert with CLng on exit. mPreCenCodi is overwritten with the Centres lookup
    ''' result, which is Nothing when the code is not found.
    ''' </summary>
    Public selId, mPreCenCodi, mPreCenId As String

    ''' <summary>
    ''' Holds the starting code set in Load, which xComprovacioFinal compares against, and carries
    ''' the new code and id into Desar1.
    ''' </summary>
    Private mClsFrmPressupostCentre As New clsGwPressupostCentre
    Private mClsCodi As New clsCodi
    Private mCarregat As Boolean
    Private mPrimeraActivació As Boolean
    Private mF1Actiu As Boolean = False
    ''' <summary>
    ''' Working copy of the centre code: set on GotFocus, replaced by the trimmed upper-case text on
    ''' LostFocus, and by the picker's choice in btnTriaCentreCost_Click.
    ''' </summary>
    Private mCentre As String = ""
    Private mClsCompte As New clsGwCompte
    Private mClsCentreCost As New clsGwCentreCost
    Private mClsAssentDet As New clsGwAssentDet
    Private mClsLíniaAnterior As New clsGwAssentDet
    Private mUpdatar As Boolean = False

    ''' <summary>
    ''' Opens the distribution dialog seeded with the current code and description. It then rebuilds
    ''' lblNomCentre as a fixed-width table with one row per entry of the shared pbCCDistribCentres
    ''' list, where element 0 is a centre code and element 1 an amount.
    ''' </summary>
    Private Sub btnCCDistrib_Click(sender As Object, e As EventArgs)
        Try
            Dim cText As String
            Dim clsCentre As New clsGwCentreCost
            Dim frmAssentCCDistrib As New frmAssentamentsCCDistrib
            ' Cleared first, so only entries added while the dialog is open are shown afterwards.
            pbCCDistribCentres.Clear()
            With frmAssentCCDistrib
                .mCenCodiInicial = txtAsdCentreCost.Text
                .mCenDescripcióInicial = lblNomCentre.Text
                .ShowDialog()
                .Dispose()
            End With
            lblNomCentre.Text = ""
            If pbCCDistribCentres.Count > 0 Then
                txtAsdCentreCost.Text = ""
                For Each iLínia As Array In pbCCDistribCentres
                    ' The first code in the list becomes the box's code.
                    If txtAsdCentreCost.Text = "" Then txtAsdCentreCost.Text = iLínia(0)
                    cText = iLínia(0)
                    lblNomCentre.Text &= cText.PadRight(LaActual.LongitudCentreCostOperatiu + 1)
                    clsCentre.Carregar(LaActual, iLínia(0), Nothing)
                    cText = Microsoft.VisualBasic.Left(clsCentre.CenDescripció, 35)
                    lblNomCentre.Text &= cText.PadRight(35 + 1)
                    ' Example: 1234.5 formats as "1,234.50" and is left-padded to 10 characters.
                    ' Padding the code to the operational length plus one, and cutting the
                    ' description to 35 and padding it to 36, keeps the columns aligned.
                    cText = Format(iLínia(1), "#,0.00")
                    lblNomCentre.Text &= cText.PadLeft(10) & fCR(1)
                Next
                lblNomCentre.Refresh()
            Else
                ' With no distribution, the label is reloaded for the single code left in the box.
                If txtAsdCentreCost.Text <> "" Then
                    clsCentre.Carregar(LaActual, txtAsdCentreCost.Text, Nothing)
                    lblNomCentre.Text = clsCentre.CenDescripció
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        ' Both queries only read. Desar1 runs after this connection is closed, so it does not
        ' share it.
        Dim Connexió As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        Try
            Dim Codi As String
            Dim strConsultaSQL As String
            Dim cmdConsulta As OleDbCommand
            Dim strConsultaSQL2 As String
            Dim Resultat2 As String
            Connexió.Open()
            Codi = txtAsdCentreCost.Text
            ' An empty code skips all checks, and the form just closes.
            If Codi <> "" Then
                strConsultaSQL = "SELECT CenCodi FROM Centres WHERE CenCodi= ?"
                cmdConsulta = New OleDbCommand(strConsultaSQL, Connexió)
                cmdConsulta.Parameters.AddWithValue("@CenCodi", Codi)
                ' ExecuteScalar returns Nothing when no Centres row matches, which
                ' xComprovacioFinal reports as a nonexistent code.
                mPreCenCodi = cmdConsulta.ExecuteScalar
                ' OLE DB binds the ? markers by position, not by name, so the AddWithValue calls
                ' must stay in the same order as the markers. A non-null result means another
                ' centre row of this row's budget already holds the code.
                strConsultaSQL2 = "SELECT o.PreCenCodi " &
                                 "FROM PressupostCentres o inner join PressupostCentres pc on o.PreCenPreId = pc.PreCenPreId " &
                                 "WHERE o.PreCenCodi = ? And pc.PreCenId = ? And o.PreCenId <> pc.PreCenId"
                cmdConsulta = New OleDbCommand(strConsultaSQL2, Connexió)
                cmdConsulta.Parameters.AddWithValue("@PreCenCodi", Codi)
                cmdConsulta.Parameters.AddWithValue("@PreCenId", CLng(mPreCenId))
                Resultat2 = cmdConsulta.ExecuteScalar
                ' Saves only when the code exists, differs from the starting code and is free in
                ' this budget.
                If xComprovacioFinal(Resultat2) Then
                    Connexió.Close()
                    Connexió.Dispose()
                    With mClsFrmPressupostCentre
                        .PreCenCodi = mPreCenCodi
                        .PreCenId = mPreCenId
                        .Desar1(LaActual, Nothing)
                    End With
                End If
            End If
            ' Reached whether or not the save ran, so a rejected code still closes the form after
            ' its message.
            Me.Close()
        Catch ex As Exception
            MsgBox(Name & " _Sortir" & fCR(1) & ex.Message, vbExclamation)
        Finally
            Connexió.Dispose()
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mCarregat = False
            ' Position and size are restored by form name, with 260, 310, 466 and 178 passed for
            ' top, left, width and height, and limits taken from the main menu form.
            Me.Top = FormSettingTop(Name, 260, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Name, 310, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Name, 466, MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Name, 178, MinimumSize.Height, pbfrmMenúGeneral.Height)
            Text = modGemWinComú.Trad("Modificar Centre{ES}Modificar Centro", "", False)
            ' Controls with a Tag get translated text. Containers whose name starts with "grp" are
            ' walked one level deeper, so controls nested further down are not translated.
            For Each ctlText As Object In Me.Controls
                If ctlText.tag <> "" Then ctlText.text = Trad(ctlText.tag, ctlText.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctlText.name, 3)) = "grp" Then
                    For Each ctlText2 As Object In ctlText.Controls
                        If ctlText2.tag <> "" Then ctlText2.text = Trad(ctlText2.tag, ctlText2.text, False)
                    Next
                End If
            Next
            ' Stored before wVisualitzarCentre may put the default into an empty box. An empty
            ' start therefore stays recorded as empty, and on exit the default counts as a change.
            mClsFrmPressupostCentre.PreCenCodi = txtAsdCentreCost.Text
            wVisualitzarCentre(txtAsdCentreCost.Text)
            ' mCarregat turns True only after Load finishes without error.
            mCarregat = True
        Catch ex As Exception
            MsgBox(Name & " _Load" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' An empty result from TriaCentre means nothing was chosen and leaves the box alone. A chosen
    ''' code that fails zComprovarCentre or is blocked reopens the picker by calling this handler
    ''' again, repeating until a usable code or no choice.
    ''' </summary>
    Private Sub btnTriaCentreCost_Click(sender As Object, e As EventArgs) Handles btnTriaCentreCost.Click
        Try
            Dim xActualitzarControlCentre As Boolean = False
            Dim clsCentre As New clsGwCentreCost
            mF1Actiu = True
            mCentre = TriaCentre(txtAsdCentreCost.Text)
            If mCentre <> "" Then
                If zComprovarCentre(mCentre, False, True, "") Then
                    clsCentre.Carregar(LaActual, mCentre, Nothing)
                    If clsCentre.CenBloquejat Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & clsCentre.CenDescripció), vbExclamation)
                        mCentre = txtAsdCentreCost.Text
                        txtAsdCentreCost.Focus()
                        xActualitzarControlCentre = True
                    Else
                        txtAsdCentreCost.Text = mCentre
                        lblNomCentre.Text = clsCentre.CenDescripció
                        ' TAB moves focus on to the next control.
                        SendKeys.Send("{TAB}")
                        wVisualitzarCentre(txtAsdCentreCost.Text)
                    End If
                Else
                    txtAsdCentreCost.Focus()
                    lblNomCentre.Text = ""
                    xActualitzarControlCentre = True
                End If
            End If
            ' Reset before the retry, so the recursive call starts from the same state.
            mF1Actiu = False
            If xActualitzarControlCentre Then btnTriaCentreCost_Click(sender, e)
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Puts back the centre code of mClsLíniaAnterior and returns focus to the box, so its
    ''' LostFocus check applies when the user leaves.
    ''' </summary>
    Private Sub lblCtrlReturnCentr_Click(sender As Object, e As EventArgs)
        txtAsdCentreCost.Text = mClsLíniaAnterior.AsdCentreCost
        txtAsdCentreCost.Focus()
    End Sub
    Private Sub txtAsdCentreCost_GotFocus(sender As Object, e As EventArgs) Handles txtAsdCentreCost.GotFocus
        mCentre = txtAsdCentreCost.Text
        ' Selecting all lets a typed code replace the old one at once.
        txtAsdCentreCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Empty text, an active picker or leaving through the picker button only clears the label.
    ''' Otherwise an unknown or blocked code reopens the picker.
    ''' </summary>
    Private Sub txtAsdCentreCost_LostFocus(sender As Object, e As EventArgs) Handles txtAsdCentreCost.LostFocus
        Try
            Dim xActualitzarControlCentre As Boolean = False
            mCentre = Trim(UCase(txtAsdCentreCost.Text))
            ' Validation is skipped while the picker is running, because mF1Actiu is True only
            ' during btnTriaCentreCost_Click. Leaving the box by clicking the picker skips the
            ' check, since the picker validates its own choice.
            If Len(mCentre) > 0 And mF1Actiu = False And Me.ActiveControl.Name <> "btnTriaCentreCost" Then
                ' zComprovarCentre gets the raw text, while Carregar gets the trimmed upper-case
                ' mCentre.
                If zComprovarCentre(txtAsdCentreCost.Text, False, True, "") Then
                    Dim clsCentre As New clsGwCentreCost
                    clsCentre.Carregar(LaActual, mCentre, Nothing)
                    If clsCentre.CenBloquejat Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & clsCentre.CenDescripció), vbExclamation)
                        txtAsdCentreCost.Focus()
                        xActualitzarControlCentre = True
                    Else
                        lblNomCentre.Text = clsCentre.CenDescripció
                    End If
                Else
                    xActualitzarControlCentre = True
                    lblNomCentre.Text = ""
                    txtAsdCentreCost.Focus()
                End If
            Else
                lblNomCentre.Text = ""
            End If
            If xActualitzarControlCentre Then btnTriaCentreCost_Click(sender, e)
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub
    ''' <summary>
    ''' With the costs option off, the group is hidden and the code blanked. Otherwise an empty code
    ''' is replaced by the default in both the parameter and the box. An unknown code turns the
    ''' label red but keeps its old text, and a known one restores the colour and shows the
    ''' description.
    ''' </summary>
    Private Sub wVisualitzarCentre(xAsdCentreCost As String)
        Try
            If LaActual.OpcióCostos Then
                Dim clsCentre As New clsGwCentreCost
                If xAsdCentreCost = "" Then
                    xAsdCentreCost = LaActual.CentreCostPredeterminat
                    txtAsdCentreCost.Text = LaActual.CentreCostPredeterminat
                End If
                clsCentre.Carregar(LaActual, xAsdCentreCost, Nothing)
                If clsCentre.CenCodi = "" Then
                    lblNomCentre.ForeColor = Color.Red
                Else
                    lblNomCentre.ResetForeColor()
                    lblNomCentre.Text = clsCentre.CenDescripció
                End If
            Else
                grpCentreCost.Visible = False
                txtAsdCentreCost.Text = ""
            End If
        Catch ex As Exception
            MsgBox(Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Receives the duplicate-lookup result, not an id. Returns True only when mPreCenCodi is set,
    ''' the box differs from the starting code and no other row of the budget uses it. Example:
    ''' start "A01", box "B02", B02 found in Centres and the duplicate query returning Nothing gives
    ''' True. Leaving the box as "A01" gives False with no message, so nothing is saved.
    ''' </summary>
    Private Function xComprovacioFinal(ByVal pPreId As String) As Boolean
        xComprovacioFinal = False
        If IsNothing(mPreCenCodi) Then
            MsgBox(Trad("El codi no existeix{ES}El código no existe", "", False), vbExclamation)
            Exit Function
        End If
        If txtAsdCentreCost.Text <> mClsFrmPressupostCentre.PreCenCodi Then
            If Not IsNothing(pPreId) Then
                MsgBox(Trad("El codi ja està en ús{ES}El código ya está en uso", "", False), vbExclamation)
                Exit Function
            Else
                xComprovacioFinal = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Unchecks the menu entry in the main menu form and saves the geometry that Load restores next
    ''' time.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try
    End Sub

End Class
