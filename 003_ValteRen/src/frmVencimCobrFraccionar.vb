''' <summary>
''' Splits one collection maturity (pbClsVencimCobr) into up to four instalments, each with its own
''' due date and amount in the base currency and, optionally, in the foreign currency. Load shows
''' the original record read-only, looking up the client and bank descriptions. As amounts are
''' edited, the boxes are reformatted and the running totals are recomputed. btnAcceptar checks that
''' the instalment totals equal the original amounts and that every non-zero row has a valid date.
''' It then creates a new record for each of rows 2 to 4 and saves the original last, carrying row
''' 1's values plus any rows that could not be created.
''' </summary>
Public Class frmVencimCobrFraccionar

    ''' <summary>
    ''' The caller must fill this before the form loads, because Load reads every displayed value
    ''' from it and btnAcceptar overwrites its amounts and due date.
    ''' </summary>
    Public pbClsVencimCobr As New clsGwVencimCobr

    ''' <summary>
    ''' Used only in Load, to show the client's description and NIF next to the client code.
    ''' </summary>
    Private mClsCompte As clsGwCompte
    ''' <summary>
    ''' Used only in Load, to show the bank name next to the bank code.
    ''' </summary>
    Private mClsBanc As clsGwBanc

    ''' <summary>
    ''' Set at the start of FormClosing so that the due-date LostFocus handlers skip their check
    ''' while the form is closing.
    ''' </summary>
    Private mFormClosing As Boolean

    Private Sub frmVencimCobrFraccionar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '---------------------------------------------------------------------------------
        Dim ctl As Object
        ' Both loop variables are Object, so tag, text, name and Controls are resolved late-bound
        ' at run time; the caption loop goes only one level deep, into containers whose names
        ' start with "grp".
        Dim sub_ctl As Object
        '---------------------------------------------------------------------------------

        mFormClosing = False
        '================================================================================
        Try
            '-----------------------------------------------------------
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            ' Position and size are read using Me.Name as the key, the same key FormClosing passes
            ' to FormSettingsDesar, so the form reopens where it was left.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)
            '-----------------------------------------------------------
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            '-----------------------------------------------------------
            For Each ctl In Me.Controls
                '-------------------------------------------------------
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                '-------------------------------------------------------
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    '---------------------------------------------------
                    For Each sub_ctl In ctl.Controls
                        '-----------------------------------------------
                        If sub_ctl.tag <> "" Then sub_ctl.text = Trad(sub_ctl.tag, sub_ctl.text, False)
                        '-----------------------------------------------
                    Next
                    '---------------------------------------------------
                End If
                '-------------------------------------------------------
            Next
            '-----------------------------------------------------------
            With pbClsVencimCobr
                '-------------------------------------------------------
                txtVenCobId.Text = .VenCobId
                '-------------------------------------------------------
                If .VenCobData = pbDataBuida Then
                    ' A date equal to the pbDataBuida marker is shown as a blank box rather than
                    ' as a formatted date; the same rule applies to the due date and the status
                    ' date below.
                    txtVenCobData.Text = ""
                Else
                    txtVenCobData.Text = CStr(.VenCobData) & ""
                End If
                '-------------------------------------------------------
                If .VenCobVenciment = pbDataBuida Then
                    txtVenCobVenciment.Text = ""
                Else
                    txtVenCobVenciment.Text = CStr(.VenCobVenciment) & ""
                End If
                '-------------------------------------------------------
                txtVenCobClient.Text = .VenCobClient
                ' A fresh instance is loaded for the client code, and only its description and NIF
                ' are copied to labels.
                mClsCompte = New clsGwCompte
                mClsCompte.Carregar(LaActual, .VenCobClient, Nothing)
                lblComDescripció.Text = mClsCompte.ComDescripció
                lblComNif.Text = mClsCompte.ComNif
                '-------------------------------------------------------
                txtVenCobBanc.Text = .VenCobBanc
                ' A fresh instance is loaded for the bank code, and only its name is shown.
                mClsBanc = New clsGwBanc
                mClsBanc.Carregar(LaActual, .VenCobBanc)
                lblBanNom.Text = mClsBanc.BanNom
                '-------------------------------------------------------
                txtVenCobImport.Text = Format(.VenCobImport, "0.00")
                ' The currency symbol comes from LaActual, the same object every load and save
                ' call in this form receives.
                lblEuro.Text = LaActual.SímbolMoneda
                txtVenCobImportDivisa.Text = Format(.VenCobImportDivisa, "0.00")
                ' The foreign-currency boxes and labels are shown only when the accounting option
                ' is on and the record has a currency code; each of the following Visible lines
                ' repeats this same test.
                txtVenCobImportDivisa.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                '-------------------------------------------------------
                txtVenCobDivisa.Text = .VenCobDivisa
                txtVenCobDivisa.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                '-------------------------------------------------------
                txtImportDiv1.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                txtImportDiv2.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                txtImportDiv3.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                txtImportDiv4.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                txtImportDivTot.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                ' lblDivisa shows the currency code even when it is hidden, so it is already
                ' correct whenever the condition makes it visible.
                lblDivisa.Text = .VenCobDivisa
                lblDivisa.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                lblImportDiv.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                lblImportDiv2.Visible = .ClsComptabilitat.OpcióDivisa And .VenCobDivisa <> ""
                '-------------------------------------------------------
                txtVenCobControl.Text = .VenCobControl
                txtVenCobSituació.Text = .VenCobSituació
                If .VenCobDataSituació = pbDataBuida Then
                    txtVenCobDataSituació.Text = ""
                Else
                    txtVenCobDataSituació.Text = CStr(.VenCobDataSituació) & ""
                End If
                txtVenCobObservacions.Text = .VenCobObservacions
                '-------------------------------------------------------
            End With
            '--------------------------------------------------------------------------------
        Catch ex As Exception
            ' Any failure while loading is reported with the form name, and the form stays open
            ' with whatever fields were filled before the error.
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs before the form closes, whichever way it is closed (Cancel, Esc, or after a successful
    ''' save).
    ''' </summary>
    Private Sub frmVencimCobrFraccionar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '================================================================================
        Dim strInfo As String
        '================================================================================
        Try
            ' This is set before anything else, so a due-date box losing focus during the close
            ' does not run ComprovarDates.
            mFormClosing = True
            '------------------------------------------------------------------------------
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            '------------------------------------------------------------------------------
        Catch ex As Exception
            ' The handler name comes from reflection at run time, not from a fixed string as in
            ' the other handlers.
            strInfo = Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message
            MsgBox(strInfo, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Closing here writes nothing, because only btnAcceptar calls Desar.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves to the next control instead of being passed on, and Esc closes the form; both
    ''' use the raw key character.
    ''' </summary>
    Private Sub frmVencimCobrFraccionar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Dim Key As String
        Key = e.KeyChar
        If Key = Chr(13) Then
            ' Marking the key as handled stops the Enter character from reaching the control after
            ' the Tab has been sent.
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        ' Esc goes through the normal close, so FormClosing still saves the form's geometry.
        If Key = Chr(27) Then Me.Close()
    End Sub

    ''' <summary>
    ''' The box's text is replaced by the value that ComprovarDates returns; this is skipped once
    ''' closing has begun. The other three due-date handlers do the same.
    ''' </summary>
    Private Sub txtVenciment1_LostFocus(sender As Object, e As EventArgs) Handles txtVenciment1.LostFocus
        If Not mFormClosing Then txtVenciment1.Text = ComprovarDates(txtVenciment1, True)
    End Sub
    Private Sub txtVenciment2_LostFocus(sender As Object, e As EventArgs) Handles txtVenciment2.LostFocus
        If Not mFormClosing Then txtVenciment2.Text = ComprovarDates(txtVenciment2, True)
    End Sub
    Private Sub txtVenciment3_LostFocus(sender As Object, e As EventArgs) Handles txtVenciment3.LostFocus
        If Not mFormClosing Then txtVenciment3.Text = ComprovarDates(txtVenciment3, True)
    End Sub
    Private Sub txtVenciment4_LostFocus(sender As Object, e As EventArgs) Handles txtVenciment4.LostFocus
        If Not mFormClosing Then txtVenciment4.Text = ComprovarDates(txtVenciment4, True)
    End Sub
    ''' <summary>
    ''' The text goes through PuntToComa, then CDbl, then is written back with two decimals, so an
    ''' entry of 30 ends up as "30.00". The other import boxes follow the same pattern.
    ''' </summary>
    Private Sub txtImport1_LostFocus(sender As Object, e As EventArgs) Handles txtImport1.LostFocus
        txtImport1.Text = Format(CDbl(PuntToComa(txtImport1.Text, True)), "0.00")
    End Sub
    Private Sub txtImport2_LostFocus(sender As Object, e As EventArgs) Handles txtImport2.LostFocus
        txtImport2.Text = Format(CDbl(PuntToComa(txtImport2.Text, True)), "0.00")
    End Sub
    Private Sub txtImport3_LostFocus(sender As Object, e As EventArgs) Handles txtImport3.LostFocus
        txtImport3.Text = Format(CDbl(PuntToComa(txtImport3.Text, True)), "0.00")
    End Sub
    Private Sub txtImport4_LostFocus(sender As Object, e As EventArgs) Handles txtImport4.LostFocus
        txtImport4.Text = Format(CDbl(PuntToComa(txtImport4.Text, True)), "0.00")
    End Sub

    ''' <summary>
    ''' The same reformatting applies to the foreign-currency boxes, including when they are hidden.
    ''' </summary>
    Private Sub txtImportDiv1_LostFocus(sender As Object, e As EventArgs) Handles txtImportDiv1.LostFocus
        txtImportDiv1.Text = Format(CDbl(PuntToComa(txtImportDiv1.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv2_LostFocus(sender As Object, e As EventArgs) Handles txtImportDiv2.LostFocus
        txtImportDiv2.Text = Format(CDbl(PuntToComa(txtImportDiv2.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv3_LostFocus(sender As Object, e As EventArgs) Handles txtImportDiv3.LostFocus
        txtImportDiv3.Text = Format(CDbl(PuntToComa(txtImportDiv3.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv4_LostFocus(sender As Object, e As EventArgs) Handles txtImportDiv4.LostFocus
        txtImportDiv4.Text = Format(CDbl(PuntToComa(txtImportDiv4.Text, True)), "0.00")
    End Sub

    ''' <summary>
    ''' Every amount box, in either currency, calls xTotalitzar after validation, so both totals
    ''' stay current whichever box was edited.
    ''' </summary>
    Private Sub txtImport1_Validated(sender As Object, e As EventArgs) Handles txtImport1.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImport2_Validated(sender As Object, e As EventArgs) Handles txtImport2.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImport3_Validated(sender As Object, e As EventArgs) Handles txtImport3.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImport4_Validated(sender As Object, e As EventArgs) Handles txtImport4.Validated
        xTotalitzar()
    End Sub

    Private Sub txtImportDiv1_Validated(sender As Object, e As EventArgs) Handles txtImportDiv1.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv2_Validated(sender As Object, e As EventArgs) Handles txtImportDiv2.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv3_Validated(sender As Object, e As EventArgs) Handles txtImportDiv3.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv4_Validated(sender As Object, e As EventArgs) Handles txtImportDiv4.Validated
        xTotalitzar()
    End Sub

    ''' <summary>
    ''' Recomputes both totals from scratch on each call; nothing is cached between calls.
    ''' </summary>
    Private Sub xTotalitzar()
        Try
            ' Each box is parsed here through PuntToComa, so the total does not rely on the box
            ' having been reformatted first; for example, 40, 30, 30 and 0 give "100.00".
            txtImportTot.Text = Format(CDbl(PuntToComa(txtImport1.Text, True)) + CDbl(PuntToComa(txtImport2.Text, True)) + CDbl(PuntToComa(txtImport3.Text, True)) + CDbl(PuntToComa(txtImport4.Text, True)), "0.00")
            ' The foreign-currency total is computed even when its boxes are hidden, so it stays
            ' consistent with them.
            txtImportDivTot.Text = Format(CDbl(PuntToComa(txtImportDiv1.Text, True)) + CDbl(PuntToComa(txtImportDiv2.Text, True)) + CDbl(PuntToComa(txtImportDiv3.Text, True)) + CDbl(PuntToComa(txtImportDiv4.Text, True)), "0.00")
        Catch ex As Exception
            ' If any box fails to convert, the message is shown and both totals keep their
            ' previous text.
            MsgBox(Me.Name & " xTotalitzar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'En fi ...  (btnAcceptar)
    '============================================================================================
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        '=========================================================================================
        Dim dTotal As Double
        ' These hold the rounded sums that are compared with the original record's amounts.
        Dim dTotalDiv As Double
        ' A single instance is reused for rows 2 to 4; Buidar is called on it before each new
        ' record is created.
        Dim ClsVencimCobr_AltaMenys1 As New clsGwVencimCobr
        ' Holds the id returned by CrearNouRegistre; a value of 0 is treated as "not created".
        Dim mnUltimId As Int64 = 0
        '=========================================================================================
        Try

            ' The sum is rounded to two decimals so that binary floating-point noise does not fail
            ' the equality test. For example, 33.33 + 33.33 + 33.34 + 0 rounds to exactly 100
            ' against an original of 100.
            dTotal = Math.Round(CDbl(txtImport1.Text) + CDbl(txtImport2.Text) + CDbl(txtImport3.Text) + CDbl(txtImport4.Text), 2)
            dTotalDiv = Math.Round(CDbl(txtImportDiv1.Text) + CDbl(txtImportDiv2.Text) + CDbl(txtImportDiv3.Text) + CDbl(txtImportDiv4.Text), 2)

            ' The split is rejected if either currency's total differs from the original, so both
            ' sets of amounts must be fully distributed.
            If dTotal <> pbClsVencimCobr.VenCobImport Or dTotalDiv <> pbClsVencimCobr.VenCobImportDivisa Then
                Dim strMsgInfo As String = "Els imports fraccionats no sumen com l'import original:" & fCR(2) &
                    "Import original: " & pbClsVencimCobr.VenCobImport & fCR(1) &
                    "Suma de fraccionats: " & dTotal
                ' The foreign-currency lines are added to the message only when either of the
                ' foreign-currency figures is non-zero.
                If pbClsVencimCobr.VenCobImportDivisa <> 0 Or dTotalDiv <> 0 Then
                    strMsgInfo = strMsgInfo & fCR(2) & "Import Divisa original: " & pbClsVencimCobr.VenCobImportDivisa & fCR(1) &
                        "Suma de Divisa fraccionats: " & dTotalDiv
                End If
                ' Trad is given the composed message as its default text, so the actual amounts
                ' appear in the message.
                MsgBox(Trad(2090.003, strMsgInfo, False), MsgBoxStyle.Exclamation)
                ' Every check runs before any record is created, so a rejected split writes
                ' nothing.
                Exit Sub
            End If

            ' A row needs a valid due date only when it carries an amount in either currency. Rows
            ' are checked in order 1 to 4, the box of the first failing row receives focus, and
            ' the process stops there.
            If Not IsDate(txtVenciment1.Text) And (txtImport1.Text <> 0 Or txtImportDiv1.Text <> 0) Then
                txtVenciment1.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Same rule as row 1, for row 2.
            If Not IsDate(txtVenciment2.Text) And (txtImport2.Text <> 0 Or txtImportDiv2.Text <> 0) Then
                txtVenciment2.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Same rule as row 1, for row 3.
            If Not IsDate(txtVenciment3.Text) And (txtImport3.Text <> 0 Or txtImportDiv3.Text <> 0) Then
                txtVenciment3.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Same rule as row 1, for row 4.
            If Not IsDate(txtVenciment4.Text) And (txtImport4.Text <> 0 Or txtImportDiv4.Text <> 0) Then
                txtVenciment4.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The checks above guarantee that a row with a non-zero amount has a valid date, so
            ' only rows that are entirely zero are skipped here.
            If IsDate(txtVenciment2.Text) And (txtImport2.Text <> 0 Or txtImportDiv2.Text <> 0) Then
                ClsVencimCobr_AltaMenys1.Buidar()
                ' The new record's id comes from CrearNouRegistre; it is assigned to VenCobId
                ' below before the save.
                mnUltimId = ClsVencimCobr_AltaMenys1.CrearNouRegistre(LaActual)
                ' A zero id means no record was created; this row's amounts then stay with the original.
                If mnUltimId <> 0 Then
                    ' The new record copies every field from the original except its id, its two
                    ' amounts and its due date, which come from this row.
                    With ClsVencimCobr_AltaMenys1
                        .ClsComptabilitat = pbClsVencimCobr.ClsComptabilitat
                        .VenCobAsdIdDet = pbClsVencimCobr.VenCobAsdIdDet
                        .VenCobBanc = pbClsVencimCobr.VenCobBanc
                        .VenCobFormaPaga = pbClsVencimCobr.VenCobFormaPaga
                        .VenCobControl = pbClsVencimCobr.VenCobControl
                        .VenCobData = pbClsVencimCobr.VenCobData
                        .VenCobDataSituació = pbClsVencimCobr.VenCobDataSituació
                        .VenCobDivisa = pbClsVencimCobr.VenCobDivisa
                        .VenCobId = mnUltimId
                        .VenCobImport = txtImport2.Text
                        .VenCobImportDivisa = txtImportDiv2.Text
                        .VenCobObservacions = pbClsVencimCobr.VenCobObservacions
                        .VenCobClient = pbClsVencimCobr.VenCobClient
                        .VenCobSituació = pbClsVencimCobr.VenCobSituació
                        .VenCobVenciment = txtVenciment2.Text
                        .Desar(LaActual)
                    End With
                Else
                    ' If no record could be created, this row's amounts are added to row 1. For
                    ' example, 40 + 30 gives "70.00", so the original keeps them and the overall
                    ' total is still preserved.
                    txtImport1.Text = Format(CDbl(txtImport1.Text) + CDbl(txtImport2.Text), "0.00")
                    txtImportDiv1.Text = Format(CDbl(txtImportDiv1.Text) + CDbl(txtImportDiv2.Text), "0.00")
                End If
            End If
            ' Row 3 is handled exactly as row 2, using the same shared instance.
            If IsDate(txtVenciment3.Text) And (txtImport3.Text <> 0 Or txtImportDiv3.Text <> 0) Then
                ClsVencimCobr_AltaMenys1.Buidar()
                mnUltimId = ClsVencimCobr_AltaMenys1.CrearNouRegistre(LaActual)
                ' The same fallback as row 2 applies: on a zero id, the amounts are folded into
                ' row 1.
                If mnUltimId <> 0 Then
                    With ClsVencimCobr_AltaMenys1
                        .ClsComptabilitat = pbClsVencimCobr.ClsComptabilitat
                        .VenCobAsdIdDet = pbClsVencimCobr.VenCobAsdIdDet
                        .VenCobBanc = pbClsVencimCobr.VenCobBanc
                        .VenCobFormaPaga = pbClsVencimCobr.VenCobFormaPaga
                        .VenCobControl = pbClsVencimCobr.VenCobControl
                        .VenCobData = pbClsVencimCobr.VenCobData
                        .VenCobDataSituació = pbClsVencimCobr.VenCobDataSituació
                        .VenCobDivisa = pbClsVencimCobr.VenCobDivisa
                        .VenCobId = mnUltimId
                        .VenCobImport = txtImport3.Text
                        .VenCobImportDivisa = txtImportDiv3.Text
                        .VenCobObservacions = pbClsVencimCobr.VenCobObservacions
                        .VenCobClient = pbClsVencimCobr.VenCobClient
                        .VenCobSituació = pbClsVencimCobr.VenCobSituació
                        .VenCobVenciment = txtVenciment3.Text
                        .Desar(LaActual)
                    End With
                Else
                    txtImport1.Text = Format(CDbl(txtImport1.Text) + CDbl(txtImport3.Text), "0.00")
                    txtImportDiv1.Text = Format(CDbl(txtImportDiv1.Text) + CDbl(txtImportDiv3.Text), "0.00")
                End If
            End If
            ' Row 4 is handled exactly as rows 2 and 3.
            If IsDate(txtVenciment4.Text) And (txtImport4.Text <> 0 Or txtImportDiv4.Text <> 0) Then
                ClsVencimCobr_AltaMenys1.Buidar()
                mnUltimId = ClsVencimCobr_AltaMenys1.CrearNouRegistre(LaActual)
                ' The same fallback as row 2 applies: on a zero id, the amounts are folded into
                ' row 1.
                If mnUltimId <> 0 Then
                    With ClsVencimCobr_AltaMenys1
                        .ClsComptabilitat = pbClsVencimCobr.ClsComptabilitat
                        .VenCobAsdIdDet = pbClsVencimCobr.VenCobAsdIdDet
                        .VenCobBanc = pbClsVencimCobr.VenCobBanc
                        .VenCobFormaPaga = pbClsVencimCobr.VenCobFormaPaga
                        .VenCobControl = pbClsVencimCobr.VenCobControl
                        .VenCobData = pbClsVencimCobr.VenCobData
                        .VenCobDataSituació = pbClsVencimCobr.VenCobDataSituació
                        .VenCobDivisa = pbClsVencimCobr.VenCobDivisa
                        .VenCobId = mnUltimId
                        .VenCobImport = txtImport4.Text
                        .VenCobImportDivisa = txtImportDiv4.Text
                        .VenCobObservacions = pbClsVencimCobr.VenCobObservacions
                        .VenCobClient = pbClsVencimCobr.VenCobClient
                        .VenCobSituació = pbClsVencimCobr.VenCobSituació
                        .VenCobVenciment = txtVenciment4.Text
                        .Desar(LaActual)
                    End With
                Else
                    txtImport1.Text = Format(CDbl(txtImport1.Text) + CDbl(txtImport4.Text), "0.00")
                    txtImportDiv1.Text = Format(CDbl(txtImportDiv1.Text) + CDbl(txtImportDiv4.Text), "0.00")
                End If
            End If
            ' The original is saved last, so its amounts include any rows that were folded into
            ' row 1 above.
            With pbClsVencimCobr
                .VenCobImport = txtImport1.Text
                .VenCobImportDivisa = txtImportDiv1.Text
                ' Without a valid date in row 1, the original keeps its existing due date; the
                ' earlier checks allow this only when row 1's amounts are both zero.
                If IsDate(txtVenciment1.Text) Then .VenCobVenciment = txtVenciment1.Text
                .Desar(LaActual)
            End With

            ' This message is shown only after every save in this method has run without raising
            ' an exception.
            MsgBox(Trad(201, "Procés finalitzat", False))
            ' Closing triggers FormClosing, which saves the form's position and size.
            Me.Close()

        Catch ex As Exception
            ' An exception at any step is reported here and the form stays open; records saved
            ' before the failure are not undone in this method.
            MsgBox(Me.Name & " btnAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    'En fi ... (btnAcceptar)

End Class
