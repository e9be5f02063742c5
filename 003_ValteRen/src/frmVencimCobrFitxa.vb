' Shows and edits one receivable due item held in pbClsVencimCobr. Load first translates captions
' through Trad using each control's Tag. It then copies the object's fields into the controls and
' looks up the client account, the bank and, when one is linked, the accounting entry detail. The
' pickers (button or F1) and the LostFocus handlers normalise dates and amounts and refresh the
' descriptions when a code changes. Only btnSortir writes the controls back to the object, calls
' Desar and closes the form. The mFormClosing flag stops the LostFocus validation from running
' while the form is shutting down.
Imports System.Data.OleDb

Public Class frmVencimCobrFitxa
    ''' <summary>
    ''' Load reads the object the caller placed here, and btnSortir writes the edited values back
    ''' into it and saves it.
    ''' </summary>
    Public pbClsVencimCobr As New clsGwVencimCobr
    '
    Private mClsCompte As clsGwCompte
    Private mClsBanc As clsGwBanc
    '
    Private mClsAssentDet As New clsGwAssentDet

    ''' <summary>
    ''' Set in FormClosing and reset in Load; the LostFocus handlers check it so that closing the
    ''' form does not trigger date checks or account reloads.
    ''' </summary>
    Private mFormClosing As Boolean

    Private Sub frmVencimCobrFitxa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        mFormClosing = True
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so it moves to the next control, and Escape (character 27) closes
    ''' the form without going through btnSortir, so nothing is saved.
    ''' </summary>
    Private Sub frmVencimCobrFitxa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = vbCr Then
            Call SendKeys.Send("{TAB}")
            e.Handled = True
        End If

        If AscW(e.KeyChar) = 27 Then Close()

    End Sub

    Private Sub frmVencimCobrFitxa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mFormClosing = False

        Try

            With Me
                ' AJUSTAR ELS CONTROLS
                If Me.Tag <> vbNullString Then
                    Me.Text = Trad(Me.Tag, Me.Text, False)
                End If
                Dim mControl
                For Each mControl In Me.Controls
                    If mControl.tag <> vbNullString Then
                        mControl.text = Trad(mControl.tag, mControl.text, False)
                    End If
                    ' Translation goes only one level down, into controls whose names start with
                    ' grp or pan, and skips children prefixed txt so their contents are not
                    ' overwritten.
                    If LCase(Strings.Left(mControl.name, 3)) = "grp" Or LCase(Strings.Left(mControl.name, 3)) = "pan" Then
                        Dim ctrl
                        For Each ctrl In mControl.Controls
                            If ctrl.tag <> vbNullString And LCase(Strings.Left(ctrl.name, 3)) <> "txt" Then
                                ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                            End If
                        Next
                    End If
                Next
            End With

            Dim mClsVencimCobr = pbClsVencimCobr

            txtVenCobId.Text = mClsVencimCobr.VenCobId

            ' pbDataBuida marks a date that is not set, and it is shown as an empty box instead of
            ' that value.
            If mClsVencimCobr.VenCobData = pbDataBuida Then
                txtVenCobData.Text = ""
            Else
                txtVenCobData.Text = mClsVencimCobr.VenCobData & ""
            End If

            If mClsVencimCobr.VenCobVenciment = pbDataBuida Then
                txtVenCobVenciment.Text = ""
            Else
                txtVenCobVenciment.Text = mClsVencimCobr.VenCobVenciment & ""
            End If

            txtVenCobClient.Text = mClsVencimCobr.VenCobClient
            mClsCompte = New clsGwCompte
            mClsCompte.Carregar(LaActual, mClsVencimCobr.VenCobClient, Nothing)
            lblComDescripció.Text = mClsCompte.ComDescripció
            lblComNif.Text = mClsCompte.ComNif

            txtVenCobBanc.Text = mClsVencimCobr.VenCobBanc
            mClsBanc = New clsGwBanc
            mClsBanc.Carregar(LaActual, mClsVencimCobr.VenCobBanc)
            lblBanNom.Text = mClsBanc.BanNom
            ' Amounts are shown with two decimals, for example 12.5 becomes 12.50, using the
            ' current culture's decimal separator.
            txtVenCobImport.Text = Format(mClsVencimCobr.VenCobImport, "0.00")
            lblEuro.Text = LaActual.SímbolMoneda
            txtVenCobImportDivisa.Text = Format(mClsVencimCobr.VenCobImportDivisa, "0.00")
            ' The foreign-currency amount and code are shown only when the accounting set has
            ' OpcióDivisa enabled.
            txtVenCobImportDivisa.Visible = mClsVencimCobr.ClsComptabilitat.OpcióDivisa
            txtVenCobDivisa.Text = mClsVencimCobr.VenCobDivisa
            txtVenCobDivisa.Visible = mClsVencimCobr.ClsComptabilitat.OpcióDivisa
            txtVenCobControl.Text = mClsVencimCobr.VenCobControl
            txtVenCobSituació.Text = mClsVencimCobr.VenCobSituació

            If mClsVencimCobr.VenCobDataSituació = pbDataBuida Then
                txtVenCobDataSituació.Text = ""
            Else
                txtVenCobDataSituació.Text = mClsVencimCobr.VenCobDataSituació & ""
            End If

            txtVenCobObservacions.Text = mClsVencimCobr.VenCobObservacions


            ' ASSENTAMENT
            If mClsVencimCobr.VenCobAsdIdDet > 0 Then
                ' CONNEXIÓ
                Dim CnDetall As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                ' The read-only connection is used only for this lookup. Finally closes it even if
                ' Carregar throws, and that exception then reaches the outer Catch, which leaves
                ' the payment-form combo unfilled.
                Try
                    CnDetall.Open()

                    mClsAssentDet.Carregar(pbClsVencimCobr.VenCobAsdIdDet, CnDetall)
                    txtAscDiari.Text = mClsAssentDet.clsAssentCap.AscDiari
                    txtAscNúmero.Text = mClsAssentDet.clsAssentCap.AscNúmero
                    txtAscData.Text = mClsAssentDet.clsAssentCap.AscData
                    txtAsdCompte.Text = mClsAssentDet.AsdCompte
                    txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                    txtAsdControl.Text = mClsAssentDet.AsdControl
                    txtAsdImport.Text = Format(mClsAssentDet.AsdImport, "0.00")
                    txtAsdIdDet.Text = pbClsVencimCobr.VenCobAsdIdDet
                Finally
                    CnDetall.Close()
                    CnDetall.Dispose()
                End Try
            End If

            ' FORMES DE PAGAMENT
            comboForPag.Items.Clear()
            ' Entries are compared with the stored payment form on their first two characters, so
            ' a stored 02 selects the first entry starting with 02. If nothing matches, the combo
            ' text is left empty.
            Dim mCodis() As String = LaActual.ccEfectesForPags
            If mCodis IsNot Nothing Then
                For i = 0 To mCodis.Count - 1
                    comboForPag.Items.Add(mCodis(i))
                Next
            End If
            For i As Integer = 0 To comboForPag.Items.Count - 1
                If Strings.Left(comboForPag.Items(i), 2) = Strings.Left(mClsVencimCobr.VenCobFormaPaga, 2) Then
                    comboForPag.Text = comboForPag.Items(i)
                    Exit For
                End If
            Next

        Catch ex As Exception
            ' Any failure while loading is reported with the form name, and the form still opens
            ' with whatever fields were already filled.
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub btnCalendarData_Click(sender As Object, e As EventArgs) Handles btnCalendarData.Click
        xTxtTriaData(txtVenCobData)
    End Sub

    Private Sub txtVenCobData_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenCobData.KeyDown
        ' KeyValue 112 is F1, which opens the same calendar as the button.
        If e.KeyValue = 112 Then xTxtTriaData(txtVenCobData)
    End Sub

    Private Sub txtVenCobData_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobData.LostFocus
        If Not mFormClosing Then
            ' Both main dates are always passed through ComprovarDates with True. The situation
            ' date passes False and is only checked when it is not blank, so it may stay empty.
            txtVenCobData.Text = ComprovarDates(txtVenCobData, True)
        End If
    End Sub

    Private Sub btnCalendarVenciment_Click(sender As Object, e As EventArgs) Handles btnCalendarVenciment.Click
        xTxtTriaData(txtVenCobVenciment)
    End Sub

    Private Sub txtVenCobVenciment_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenCobVenciment.KeyDown
        If e.KeyValue = 112 Then xTxtTriaData(txtVenCobVenciment)
    End Sub

    Private Sub txtVenCobVenciment_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobVenciment.LostFocus
        If Not mFormClosing Then
            txtVenCobVenciment.Text = ComprovarDates(txtVenCobVenciment, True)
        End If
    End Sub

    Private Sub txtVenCobDataSituació_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobDataSituació.LostFocus
        If Not mFormClosing Then
            txtVenCobDataSituació.Text = Trim(txtVenCobDataSituació.Text)
            If txtVenCobDataSituació.Text <> vbNullString Then
                txtVenCobDataSituació.Text = ComprovarDates(txtVenCobDataSituació, False)
            End If
        End If
    End Sub

    Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click
        zTriaCompte()
    End Sub

    Private Sub txtVenCobProveidor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenCobClient.KeyDown
        If e.KeyValue = 112 Then zTriaCompte()
    End Sub

    Private Sub txtVenCobProveidor_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobClient.LostFocus
        If Not mFormClosing Then
            ' Reloading only on a changed code keeps the labels unchanged when focus merely passes
            ' through the box.
            If txtVenCobClient.Text <> mClsCompte.ComCodi Then
                mClsCompte.Carregar(LaActual, txtVenCobClient.Text, Nothing)
                lblComDescripció.Text = mClsCompte.ComDescripció
                lblComNif.Text = mClsCompte.ComNif
            End If
        End If
    End Sub

    Private Sub zTriaCompte()
        Dim cCodi As String
        ' With an empty box the picker starts from 430; otherwise it starts from the typed code.
        ' An empty result leaves the field untouched.
        If txtVenCobClient.Text = vbNullString Then cCodi = "430" Else cCodi = txtVenCobClient.Text
        cCodi = TriaCompte(cCodi)
        If cCodi <> vbNullString Then
            txtVenCobClient.Text = cCodi
            ' Focusing the box and sending Tab makes its LostFocus handler run, which reloads the
            ' description and NIF for the chosen code.
            txtVenCobClient.Focus()
            Call SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub btnTriaBanc_Click(sender As Object, e As EventArgs) Handles btnTriaBanc.Click
        zTriaBanc()
    End Sub

    Private Sub txtVenCobBanc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenCobBanc.KeyDown
        If e.KeyValue = 112 Then zTriaBanc()
    End Sub

    Private Sub txtVenCobBanc_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobBanc.LostFocus
        If Not mFormClosing Then
            ' As with the client account, the bank is reloaded and its name refreshed only when
            ' the code differs from the one already loaded.
            If txtVenCobBanc.Text <> mClsBanc.BanCodi Then
                mClsBanc.Carregar(LaActual, txtVenCobBanc.Text)
                lblBanNom.Text = mClsBanc.BanNom
            End If
        End If
    End Sub

    Private Sub zTriaBanc()
        Dim cCodi As String
        cCodi = TriaBanc(txtVenCobBanc.Text)
        If cCodi <> vbNullString Then
            txtVenCobBanc.Text = cCodi
            txtVenCobBanc.Focus()
            ' Moves focus out of the box so txtVenCobBanc_LostFocus refreshes the bank name.
            Call SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtVenCobImport_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobImport.LostFocus
        ' The text goes through PuntToComa before conversion and is then rewritten with two
        ' decimals, so it is always in the format btnSortir converts back with CDbl.
        txtVenCobImport.Text = Format(CDbl(PuntToComa(txtVenCobImport.Text, True)), "0.00")
    End Sub

    Private Sub txtVenCobImportDivisa_LostFocus(sender As Object, e As EventArgs) Handles txtVenCobImportDivisa.LostFocus
        txtVenCobImportDivisa.Text = Format(CDbl(PuntToComa(txtVenCobImportDivisa.Text, True)), "0.00")
    End Sub

    Private Sub btnAssentament_Click(sender As Object, e As EventArgs) Handles btnAssentament.Click

        ' txtAsdIdDet is filled only when Load found a linked entry detail, so the button does
        ' nothing otherwise. The entry form opens in consultation mode with no header id.
        If IsNumeric(txtAsdIdDet.Text) Then
            Dim mForm As New ValteRen.frmAssentamentFitxa
            With mForm
                .mClsComptabilitat = LaActual
                .mAsdIdDet = txtAsdIdDet.Text
                .mAscIdCap = 0
                .mModeConsulta = True
                .ShowDialog()
            End With
            ' ShowDialog does not dispose the form when it closes, so it is disposed here.
            mForm.Dispose()
        End If

    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click

        With Me.pbClsVencimCobr
            ' Any text that is not a date, including an empty box, is stored as pbDataBuida, which
            ' Load turns back into an empty box.
            If IsDate(txtVenCobData.Text) Then
                .VenCobData = txtVenCobData.Text
            Else
                .VenCobData = pbDataBuida
            End If

            If IsDate(txtVenCobVenciment.Text) Then
                .VenCobVenciment = txtVenCobVenciment.Text
            Else
                .VenCobVenciment = pbDataBuida
            End If
            .VenCobClient = txtVenCobClient.Text
            .VenCobBanc = txtVenCobBanc.Text
            ' Stores the two-character code, which Load matches against the combo entries.
            .VenCobFormaPaga = Strings.Left(comboForPag.Text, 2)
            .VenCobImport = CDbl(txtVenCobImport.Text)
            .VenCobDivisa = txtVenCobDivisa.Text
            .VenCobImportDivisa = CDbl(txtVenCobImportDivisa.Text)
            .VenCobControl = txtVenCobControl.Text
            .VenCobSituació = txtVenCobSituació.Text

            If IsDate(txtVenCobDataSituació.Text) Then
                .VenCobDataSituació = txtVenCobDataSituació.Text
            Else
                .VenCobDataSituació = pbDataBuida
            End If
            .VenCobObservacions = txtVenCobObservacions.Text
            ' Desar saves the object before the form closes, so the caller sees the updated values
            ' in pbClsVencimCobr.
            .Desar(LaActual)
        End With

        Me.Close()

    End Sub

#Region "Funcions"

    ''' <summary>
    ''' Starts the calendar at the date in the box, or today if the box has no valid date. A result
    ''' equal to Nothing (the default Date) leaves the text unchanged.
    ''' </summary>
    Private Sub xTxtTriaData(ByVal xControl As TextBox)
        Dim cData As Date = Today.Date
        If IsDate(xControl.Text) Then cData = CDate(xControl.Text)
        cData = Calendari(cData)
        If cData <> Nothing Then xControl.Text = cData
    End Sub

#End Region

End Class
