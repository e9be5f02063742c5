' Form for choosing the cost centre code of one budget centre record, checking the code as it is
' typed or picked and storing it when the user exits. Typing and the picker both load the centre
' through clsGwCentreCost, refuse blocked or unknown centres and show its description in
' lblNomCentre. mF1Actiu stops the focus-loss check from running while the picker is open. On
' exit, the callers must already have set selId (the budget id) and mPreCenId (the record being
' written). The code is checked against Centres and against the centres already in that budget
' before Desar1 saves it.
Option Explicit On
Public Class frmPressupostCentreFitxaX
    ''' <summary>
    ''' Read with CLng as the budget id (PreCenPreId) in the duplicate check, so it must hold a
    ''' number before exit is pressed.
    ''' </summary>
    Public selId as string
    ''' <summary>
    ''' Filled from the Centres lookup on exit and then saved; it stays Nothing when the typed code
    ''' matches no row.
    ''' </summary>
    Public mPreCenCodi As String
    ''' <summary>
    ''' Converted with CLng into PreCenId just before saving, so it must be numeric.
    ''' </summary>
    Public mPreCenId As String
    Public mCodi As String
    Private mClsFrmPressupostCentre As New clsGwPressupostCentre
    Private mClsCodi As New clsCodi
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' True only while btnTriaCentreCost_Click runs the picker, so focus changes caused by the
    ''' picker do not trigger the LostFocus validation.
    ''' </summary>
    Private mF1Actiu As Boolean = False
    ''' <summary>
    ''' Shared by the GotFocus, LostFocus and picker handlers and holds the code most recently read
    ''' or chosen.
    ''' </summary>
    Private mCentre As String = ""
    Private mClsCompte As New clsGwCompte
    Private mClsCentreCost As New clsGwCentreCost
    Private mClsAssentDet As New clsGwAssentDet
    Private mClsLíniaAnterior As New clsGwAssentDet
    Private mUpdatar As Boolean = False

    Private Sub btnCCDistrib_Click(sender As Object, e As EventArgs)
        Try
            Dim mCentre As String
            Dim mClsCtrCost As New clsGwCentreCost
            Dim mForm As New frmAssentamentsCCDistrib

            ' The shared list is emptied before the dialog opens, so only entries present after it
            ' closes are shown.
            pbCCDistribCentres.Clear()
            With mForm
                .mCenCodiInicial = txtAsdCentreCost.Text
                .mCenDescripcióInicial = lblNomCentre.Text
                .ShowDialog()
                .Dispose()
            End With
            lblNomCentre.Text = ""

            If pbCCDistribCentres.Count > 0 Then
                txtAsdCentreCost.Text = ""
                ' Each item is read as an array with the centre code at index 0 and an amount at
                ' index 1. The first code also fills the text box.
                For Each Item As Array In pbCCDistribCentres
                    If txtAsdCentreCost.Text = "" Then
                        txtAsdCentreCost.Text = Item(0)
                    End If
                    mCentre = Item(0)
                    ' Builds one fixed-width line per centre: the code padded to the operating
                    ' code length plus one, then the description cut to 35 and padded to 36, then
                    ' the amount right-aligned in 10. For example, 1234.5 becomes "1,234.50",
                    ' which is padded to "  1,234.50".
                    lblNomCentre.Text &= mCentre.PadRight(LaActual.LongitudCentreCostOperatiu + 1)
                    mClsCtrCost.Carregar(LaActual, Item(0), Nothing)
                    mCentre = Microsoft.VisualBasic.Left(mClsCtrCost.CenDescripció, 35)
                    lblNomCentre.Text &= mCentre.PadRight(36)
                    mCentre = Format(Item(1), "#,0.00")
                    lblNomCentre.Text &= mCentre.PadLeft(10) & fCR(1)
                Next
                lblNomCentre.Refresh()
            Else
                ' With no distribution entries, the label falls back to the description of the
                ' single typed code.
                If Me.txtAsdCentreCost.Text <> "" Then
                    mClsCtrCost.Carregar(LaActual, txtAsdCentreCost.Text, Nothing)
                    Me.lblNomCentre.Text = mClsCtrCost.CenDescripció
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Dim mConnex As OleDb.OleDbConnection = Nothing
        Try

            mConnex = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnex.Open()

            'Comprovació final del codi centre de cost
            Dim pCentre = txtAsdCentreCost.Text
            Dim myCenSq As String
            Dim myPreProvCenSq As String

            ' An empty code does nothing, and the form stays open.
            If pCentre <> "" Then
                myCenSq = "SELECT CenCodi FROM Centres WHERE CenCodi= ?"

                Dim mCmd As New OleDb.OleDbCommand(myCenSq, mConnex)
                mCmd.Parameters.AddWithValue("@CenCodi", pCentre)
                ' When no row matches, ExecuteScalar returns Nothing, so mPreCenCodi stays
                ' Nothing, which xComprovacioFinal reports as a missing centre.
                mPreCenCodi = CStr(mCmd.ExecuteScalar())

                'perquè no et permeti canviar un codi que ja existeix
                myPreProvCenSq = "SELECT PreCenCodi FROM PressupostCentres pc left join Pressupost pr on pr.PreId = pc.PreCenPreId " &
                    "WHERE pc.PreCenCodi = ? And pc.PreCenPreId = ?"
                mCmd = New OleDb.OleDbCommand(myPreProvCenSq, mConnex)
                mCmd.Parameters.AddWithValue("@PreCenCodi", pCentre)
                mCmd.Parameters.AddWithValue("@PreCenPreId", CLng(selId))
                Dim mCodiExistent As String = CStr(mCmd.ExecuteScalar())

                If xComprovacioFinal(mPreCenCodi, mCodiExistent) Then
                    ' The read-only connection is released before Desar1, which does its own
                    ' saving through LaActual. The Finally block disposes it again on every path.
                    mConnex.Close()
                    mConnex.Dispose()

                    With mClsFrmPressupostCentre
                        .PreCenId = CLng(mPreCenId)
                        .PreCenCodi = mPreCenCodi

                        .Desar1(LaActual, Nothing)
                    End With
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConnex IsNot Nothing Then mConnex.Dispose()
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            ' Position and size are restored from the stored settings under the form's name, with
            ' defaults and limits tied to the main menu form.
            Me.Top = FormSettingTop(Me.Name, 260, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 310, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, 466, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, 178, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

            Me.Text = Trad("Afegir Centre{ES}Agregar Centro", "", False)
            For Each ctl1 In Me.Controls
                ' Controls with a non-empty Tag get translated text. Only controls one level
                ' inside containers whose name starts with grp or pan (in any case) are also
                ' visited; deeper nesting is not.
                If ctl1.tag <> "" Then ctl1.text = Trad(ctl1.tag, ctl1.text, False)
                If LCase(Microsoft.VisualBasic.Left(ctl1.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(ctl1.name, 3)) = "pan" Then
                    For Each ctl In ctl1.Controls
                        If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    Next
                End If
            Next
            ' The cost centre group is shown only when the cost option is on and the account
            ' loaded from AsdCompte requires a cost centre.
            mClsCompte.Carregar(LaActual, mClsAssentDet.AsdCompte, Nothing)
            If LaActual.OpcióCostos Then
                If mClsCompte.ComCalCentreCost Then
                    grpCentreCost.Visible = True
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCentreCost_Click(sender As Object, e As EventArgs) Handles btnTriaCentreCost.Click
        Try
            Dim mCcFinals As Boolean = False
            mF1Actiu = True
            Dim mClsCentreCost As New clsGwCentreCost
            ' An empty result from TriaCentre means nothing was chosen. In that case the field is
            ' left unchanged and no retry happens.
            mCentre = TriaCentre(txtAsdCentreCost.Text)
            If mCentre <> "" Then
                ' A blocked or invalid centre sets mCcFinals, and the handler then calls itself to
                ' reopen the picker. This repeats until a valid centre is chosen or the picker
                ' returns empty.
                If zComprovarCentre(mCentre, False, True, "") = True Then
                    mClsCentreCost.Carregar(LaActual, mCentre, Nothing)
                    If mClsCentreCost.CenBloquejat = True Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & mClsCentreCost.CenDescripció), MsgBoxStyle.Exclamation)
                        mCentre = txtAsdCentreCost.Text
                        txtAsdCentreCost.Focus()
                        mCcFinals = True
                    Else
                        txtAsdCentreCost.Text = mCentre
                        Me.lblNomCentre.Text = mClsCentreCost.CenDescripció
                        ' After a valid pick, TAB moves focus past the code field.
                        SendKeys.Send("{TAB}")
                        Call wVisualitzarCentre(txtAsdCentreCost.Text)
                    End If
                Else
                    Me.txtAsdCentreCost.Focus()
                    Me.lblNomCentre.Text = ""
                    mCcFinals = True
                End If
            End If
            ' The flag is cleared before any retry, and the retry sets it again itself.
            mF1Actiu = False
            If mCcFinals Then
                Call btnTriaCentreCost_Click(sender, e)
            End If
        Catch Ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub lblCtrlReturnCentr_Click(sender As Object, e As EventArgs)
        txtAsdCentreCost.Text = mClsLíniaAnterior.AsdCentreCost
        txtAsdCentreCost.Focus()
    End Sub

    Private Sub txtAsdCentreCost_GotFocus(sender As Object, e As EventArgs) Handles txtAsdCentreCost.GotFocus
        mCentre = txtAsdCentreCost.Text
        txtAsdCentreCost.SelectAll()
    End Sub

    Private Sub txtAsdCentreCost_LostFocus(sender As Object, e As EventArgs) Handles txtAsdCentreCost.LostFocus
        Try
            Dim mCcFinals As Boolean = False
            mCentre = Trim(UCase(txtAsdCentreCost.Text))
            ' Validation is skipped for an empty code, while the picker is running, and when focus
            ' has moved to the picker button, which then handles the choice itself. Note that the
            ' check below receives the raw text, while the load uses the trimmed upper-case copy.
            If Len(mCentre) > 0 And mF1Actiu = False And Me.ActiveControl.Name <> "btnTriaCentreCost" Then

                If zComprovarCentre(txtAsdCentreCost.Text, False, True, "") = True Then
                    Dim mClsCentreCost As New clsGwCentreCost
                    mClsCentreCost.Carregar(LaActual, mCentre, Nothing)
                    If mClsCentreCost.CenBloquejat = True Then
                        MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat", False), "#", mCentre & " " & mClsCentreCost.CenDescripció), MsgBoxStyle.Exclamation)
                        Me.txtAsdCentreCost.Focus()
                        mCcFinals = True
                    Else
                        Me.lblNomCentre.Text = mClsCentreCost.CenDescripció
                        Call wVisualitzarCentre(txtAsdCentreCost.Text)
                    End If
                Else
                    ' An unrecognised code clears the description and opens the picker through
                    ' mCcFinals.
                    mCcFinals = True
                    Me.lblNomCentre.Text = ""
                    Me.txtAsdCentreCost.Focus()
                End If
            Else
                Me.lblNomCentre.Text = ""
            End If

            If mCcFinals Then
                Call btnTriaCentreCost_Click(sender, e)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub wVisualitzarCentre(pAsdCentreCost As String)
        Try
            If LaActual.OpcióCostos Then
                Dim mClsCentreCost As New clsGwCentreCost
                ' An empty code is replaced, both in the parameter and the text box, by the
                ' default cost centre from LaActual.
                If pAsdCentreCost = "" Then
                    pAsdCentreCost = LaActual.CentreCostPredeterminat
                    txtAsdCentreCost.Text = LaActual.CentreCostPredeterminat
                End If
                mClsCentreCost.Carregar(LaActual, pAsdCentreCost, Nothing)
                ' An empty CenCodi after loading marks a code that was not found. The label turns
                ' red and shows a message, or "-" when even the default code is empty.
                If mClsCentreCost.CenCodi = "" Then
                    lblNomCentre.ForeColor = System.Drawing.Color.Red
                    If pAsdCentreCost <> "" Then
                        lblNomCentre.Text = Trad(12.031, "El centre de cost no existeix", True)
                    Else
                        lblNomCentre.Text = "-"
                    End If
                Else
                    lblNomCentre.Text = mClsCentreCost.CenDescripció
                End If
            Else
                ' With the cost option off, the group is hidden and the code cleared, so an empty
                ' code reaches the exit check and nothing is saved.
                Me.grpCentreCost.Visible = False
                txtAsdCentreCost.Text = ""
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the centre exists and the budget has no centre with that code yet.
    ''' The second argument is the code found by the duplicate query, not an id. The missing-centre
    ''' message takes priority over the in-use message.
    ''' </summary>
    Private Function xComprovacioFinal(mPreCenCodi As String, pPreId As String) As Boolean

        Dim mComprovacioFinal As Boolean = False


        If IsNothing(mPreCenCodi) Then

            MsgBox(Trad("El centre no existeix{ES}El centro no existe", "", False), MsgBoxStyle.Exclamation)
        ElseIf Not IsNothing(pPreId) Then
            MsgBox(Trad("El codi ja està en ús{ES}El código ya está en uso", "", False), MsgBoxStyle.Exclamation)
        Else

            mComprovacioFinal = True

        End If
        Return mComprovacioFinal
    End Function


    Private Sub Me_FormClosing(ByVal sender As Object,
                        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing unchecks the main menu entry and stores the window geometry that Me_Load
            ' reads back next time.
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
