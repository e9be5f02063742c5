''' <summary>
''' A dialog that shows the fields of pbClsVencimPaga in text boxes, lets the user change them, and
''' writes them back. Me_Load copies the object's values into the controls, loads the account and
''' bank named by its codes to fill the labels, and reads the linked AssentDet row when
''' VenPagAsdIdDet is positive. Picker buttons, F1 and LostFocus handlers fill in and normalise what
''' is typed, and they refresh the labels when a code changes. btnSortir_Click copies the controls
''' back into the object, calls Desar, and writes the reference document either to AssentDet or to
''' VencimPaga before closing.
''' </summary>
Public Class frmVencimPagaFitxa

    ''' <summary>
    ''' Record shown by the form; Me_Load reads it and btnSortir_Click assigns the edited control
    ''' values back to it before calling Desar.
    ''' </summary>
    Public pbClsVencimPaga As New clsGwVencimPaga

    ''' <summary>
    ''' Account loaded for the current provider code; its ComCodi is compared in
    ''' txtVenPagProveidor_LostFocus so the account is reloaded only when the code changes.
    ''' </summary>
    Private mClsCompte As clsGwCompte
    ''' <summary>
    ''' Bank loaded for the current bank code; its BanCodi plays the same role in
    ''' txtVenPagBanc_LostFocus.
    ''' </summary>
    Private mClsBanc As clsGwBanc
    ''' <summary>
    ''' Loaded only when the record has a positive VenPagAsdIdDet.
    ''' </summary>
    Private mClsAssentDet As New clsGwAssentDet 'Per mostrar el detall d'assentament
    ''' <summary>
    ''' Set once FormClosing fires, so the LostFocus handlers that run during closing skip date
    ''' checks and reloads.
    ''' </summary>
    Private mFormClosing As Boolean

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        mFormClosing = True
    End Sub

    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Enter acts like Tab, and marking the key handled stops the carriage return from reaching
        ' the control.
        If e.KeyChar = vbCr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        If e.KeyChar = Chr(27) Then Me.Close() 'ESCAPE

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim xControl As Object
        Dim xControl1 As Object
        Dim xClsVencimPaga As clsGwVencimPaga

        mFormClosing = False

        Try

            ' Traductor
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each xControl In Me.Controls
                If xControl.tag <> "" Then xControl.text = Trad(xControl.tag, xControl.text, False)
                ' Child controls are translated only inside containers whose names start with grp
                ' or pan in any case, and only one level deep; text boxes inside them are skipped
                ' so their values are not replaced by a translation.
                If LCase(Microsoft.VisualBasic.Left(xControl.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(xControl.name, 3)) = "pan" Then
                    For Each xControl1 In xControl.Controls
                        If xControl1.tag <> "" And LCase(Microsoft.VisualBasic.Left(xControl1.name, 3)) <> "txt" Then xControl1.text = Trad(xControl1.tag, xControl1.text, False)
                    Next
                End If
            Next

            xClsVencimPaga = pbClsVencimPaga
            With xClsVencimPaga

                txtVenPagId.Text = .VenPagId

                ' pbDataBuida marks an unset date and is shown as an empty box; btnSortir_Click
                ' turns any text that is not a date back into pbDataBuida.
                If .VenPagData = pbDataBuida Then
                    txtVenPagData.Text = ""
                Else
                    txtVenPagData.Text = .VenPagData & ""
                End If

                If .VenPagVenciment = pbDataBuida Then
                    txtVenPagVenciment.Text = ""
                Else
                    txtVenPagVenciment.Text = .VenPagVenciment & ""
                End If

                txtVenPagProveidor.Text = .VenPagProveidor
                ' The provider code is resolved through clsGwCompte to fill the description and
                ' ComNif labels, and the object is kept for the LostFocus comparison.
                mClsCompte = New clsGwCompte
                mClsCompte.Carregar(LaActual, .VenPagProveidor, Nothing)
                lblComDescripció.Text = mClsCompte.ComDescripció
                lblComNif.Text = mClsCompte.ComNif

                txtVenPagBanc.Text = .VenPagBanc
                mClsBanc = New clsGwBanc
                mClsBanc.Carregar(LaActual, .VenPagBanc)
                lblBanNom.Text = mClsBanc.BanNom

                ' Amounts are shown with two decimals, so 12.5 appears as 12.50, using the current
                ' culture's decimal separator.
                txtVenPagImport.Text = Format(.VenPagImport, "0.00")
                lblEuro.Text = LaActual.SímbolMoneda
                txtVenPagImportDivisa.Text = Format(.VenPagImportDivisa, "0.00")
                ' The second amount box and the currency code box are visible only when
                ' .ClsComptabilitat.OpcióDivisa is true.
                txtVenPagImportDivisa.Visible = .ClsComptabilitat.OpcióDivisa
                txtVenPagDivisa.Text = .VenPagDivisa
                txtVenPagDivisa.Visible = .ClsComptabilitat.OpcióDivisa

                txtVenPagControl.Text = .VenPagControl

                txtVenPagSituació.Text = .VenPagSituació
                If .VenPagDataSituació = pbDataBuida Then
                    txtVenPagDataSituació.Text = ""
                Else
                    txtVenPagDataSituació.Text = .VenPagDataSituació & ""
                End If

                txtVenPagObservacions.Text = .VenPagObservacions

                txtRefDocument.Text = .VenPagRefDocument

                ' Zero or a negative value leaves the AssentDet boxes and txtAsdIdDet empty, and
                ' btnSortir_Click later reads an empty txtAsdIdDet as having no linked line.
                If .VenPagAsdIdDet > 0 Then
                    Dim xConnexioReadOnlyObert As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)

                    ' Finally closes and disposes the connection even if Carregar throws; the
                    ' exception then goes to the outer Catch.
                    Try
                        xConnexioReadOnlyObert.Open()
                        With mClsAssentDet
                            .Carregar(pbClsVencimPaga.VenPagAsdIdDet, xConnexioReadOnlyObert)
                            txtAscDiari.Text = mClsAssentDet.clsAssentCap.AscDiari
                            txtAscNúmero.Text = mClsAssentDet.clsAssentCap.AscNúmero
                            txtAscData.Text = mClsAssentDet.clsAssentCap.AscData
                            txtAsdCompte.Text = mClsAssentDet.AsdCompte
                            txtAsdDescripció.Text = mClsAssentDet.AsdDescripció
                            txtAsdControl.Text = mClsAssentDet.AsdControl
                            txtAsdImport.Text = Format(mClsAssentDet.AsdImport, "0.00")
                            txtAsdIdDet.Text = pbClsVencimPaga.VenPagAsdIdDet
                            ' The line's AsdRefDocument is shown only when the record has no
                            ' reference of its own; when a line is linked, btnSortir_Click saves
                            ' this box back to AssentDet.
                            If txtRefDocument.Text = "" Then
                                txtRefDocument.Text = mClsAssentDet.AsdRefDocument
                            End If
                        End With
                    Finally
                        xConnexioReadOnlyObert.Close()
                        xConnexioReadOnlyObert.Dispose()
                    End Try
                End If

                'Formes de pags
                Dim xFormesPagaments() As String
                Dim xContador As Integer
                comboForPag.Items.Clear()
                ' Each item's first two characters are compared with VenPagFormaPaga; for example,
                ' an item starting with AB is selected when the code is AB. If nothing matches, no
                ' item is chosen.
                xFormesPagaments = LaActual.ccEfectesForPags()
                If xFormesPagaments IsNot Nothing Then
                    For xContador = 0 To Enumerable.Count(xFormesPagaments) - 1
                        comboForPag.Items.Add(xFormesPagaments(xContador))
                    Next
                End If
                For xContador = 0 To comboForPag.Items.Count - 1
                    If Microsoft.VisualBasic.Left(comboForPag.Items.Item(xContador), 2) = .VenPagFormaPaga Then
                        comboForPag.Text = comboForPag.Items.Item(xContador)
                        Exit For
                    End If
                Next

            End With

        Catch ex As Exception
            ' Any load failure is shown with the form and method names, and the form stays open
            ' with the fields filled up to the error.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
        End Try

    End Sub

    Private Sub btnCalendarData_Click(sender As Object, e As EventArgs) Handles btnCalendarData.Click
        xTxtTriaData(txtVenPagData)
    End Sub

    Private Sub txtVenPagData_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenPagData.KeyDown
        ' Key value 112 is F1, which opens the calendar just as the button does.
        If e.KeyValue = 112 Then xTxtTriaData(txtVenPagData)
    End Sub

    Private Sub txtVenPagData_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagData.LostFocus
        ' ComprovarDates is called with True here, but with False for the situation date, which is
        ' also checked only when it is not blank.
        If mFormClosing = False Then txtVenPagData.Text = ComprovarDates(txtVenPagData, True)
    End Sub

    Private Sub btnCalendarVenciment_Click(sender As Object, e As EventArgs) Handles btnCalendarVenciment.Click
        xTxtTriaData(txtVenPagVenciment)
    End Sub

    Private Sub txtVenPagVenciment_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenPagVenciment.KeyDown
        If e.KeyValue = 112 Then xTxtTriaData(txtVenPagVenciment)
    End Sub

    Private Sub txtVenPagVenciment_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagVenciment.LostFocus
        If mFormClosing = False Then txtVenPagVenciment.Text = ComprovarDates(txtVenPagVenciment, True)
    End Sub

    Private Sub txtVenPagDataSituació_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagDataSituació.LostFocus
        If mFormClosing = False Then
            ' The text is trimmed first, so a box holding only spaces is left empty and is not
            ' checked.
            txtVenPagDataSituació.Text = Trim(txtVenPagDataSituació.Text)
            If txtVenPagDataSituació.Text <> "" Then txtVenPagDataSituació.Text = ComprovarDates(txtVenPagDataSituació, False)
        End If
    End Sub

    Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click
        zTriaCompte()
    End Sub

    Private Sub txtVenPagProveidor_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenPagProveidor.KeyDown
        If e.KeyValue = 112 Then zTriaCompte()
    End Sub

    Private Sub txtVenPagProveidor_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagProveidor.LostFocus

        If mFormClosing = False Then
            ' Only a code that differs from the loaded ComCodi triggers Carregar, so tabbing past
            ' an unchanged code does not reload the account.
            If txtVenPagProveidor.Text <> mClsCompte.ComCodi Then
                mClsCompte.Carregar(LaActual, txtVenPagProveidor.Text, Nothing)
                lblComDescripció.Text = mClsCompte.ComDescripció
                lblComNif.Text = mClsCompte.ComNif
            End If
        End If

    End Sub

    Private Sub zTriaCompte()

        Dim xCodi As String

        ' With an empty box the picker starts from "400"; otherwise it starts from the typed code.
        If txtVenPagProveidor.Text = "" Then
            xCodi = "400"
        Else
            xCodi = txtVenPagProveidor.Text
        End If

        xCodi = TriaCompte(xCodi)
        ' An empty result leaves the box unchanged.
        If xCodi <> "" Then
            txtVenPagProveidor.Text = xCodi
            ' Focusing the box and sending Tab makes it lose focus, which runs
            ' txtVenPagProveidor_LostFocus and refreshes the labels for the new code.
            txtVenPagProveidor.Focus()
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub btnTriaBanc_Click(sender As Object, e As EventArgs) Handles btnTriaBanc.Click
        zTriaBanc()
    End Sub

    Private Sub txtVenPagBanc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVenPagBanc.KeyDown
        If e.KeyValue = 112 Then zTriaBanc()
    End Sub

    Private Sub txtVenPagBanc_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagBanc.LostFocus

        If mFormClosing = False Then
            ' The bank is reloaded only when the typed code differs from BanCodi, in the same way
            ' as the provider.
            If txtVenPagBanc.Text <> mClsBanc.BanCodi Then
                mClsBanc.Carregar(LaActual, txtVenPagBanc.Text)
                lblBanNom.Text = mClsBanc.BanNom
            End If
        End If

    End Sub

    Private Sub zTriaBanc()

        Dim xCod As String

        xCod = TriaBanc(txtVenPagBanc.Text)
        If xCod <> "" Then
            txtVenPagBanc.Text = xCod
            ' Focus plus Tab runs txtVenPagBanc_LostFocus, which refreshes lblBanNom for the
            ' chosen code.
            txtVenPagBanc.Focus()
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtVenPagImport_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagImport.LostFocus
        ' The text goes through PuntToComa and CDbl and is then rewritten with two decimals;
        ' unlike the date boxes, this runs whether or not the form is closing.
        txtVenPagImport.Text = Format(CDbl(PuntToComa(txtVenPagImport.Text, True)), "0.00")
    End Sub

    Private Sub txtVenPagImportDivisa_LostFocus(sender As Object, e As EventArgs) Handles txtVenPagImportDivisa.LostFocus
        ' Same two-decimal normalisation for the second amount.
        txtVenPagImportDivisa.Text = Format(CDbl(PuntToComa(txtVenPagImportDivisa.Text, True)), "0.00")
    End Sub

    Private Sub btnAssentament_Click(sender As Object, e As EventArgs) Handles btnAssentament.Click
        ' The entry form opens in consult mode only when txtAsdIdDet holds a number, which Me_Load
        ' sets only when a line is linked.
        If IsNumeric(txtAsdIdDet.Text) Then
            With New frmAssentamentFitxa
                .mClsComptabilitat = LaActual
                .mAsdIdDet = txtAsdIdDet.Text
                .mAscIdCap = 0
                .mModeConsulta = True
                .ShowDialog()
                ' Disposed after the modal dialog returns, because ShowDialog does not dispose the
                ' form.
                .Dispose()
            End With
        End If
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click

        Dim xConnexio As OleDb.OleDbConnection
        Dim xSql As String
        Dim xComanda As OleDb.OleDbCommand
        Dim xAsdIdDet As Integer
        Dim xClsVencimPaga As clsGwVencimPaga

        xClsVencimPaga = pbClsVencimPaga

        With xClsVencimPaga
            ' Dates that do not parse are stored as pbDataBuida, the marker Me_Load shows as an
            ' empty box.
            If IsDate(txtVenPagData.Text) Then
                .VenPagData = CDate(txtVenPagData.Text)
            Else
                .VenPagData = pbDataBuida
            End If
            If IsDate(txtVenPagVenciment.Text) Then
                .VenPagVenciment = CDate(txtVenPagVenciment.Text)
            Else
                .VenPagVenciment = pbDataBuida
            End If
            .VenPagProveidor = txtVenPagProveidor.Text
            .VenPagBanc = txtVenPagBanc.Text
            ' Only the first two characters of the combo text are stored, the same part Me_Load
            ' matches on.
            .VenPagFormaPaga = Strings.Left(comboForPag.Text, 2)
            .VenPagImport = txtVenPagImport.Text
            .VenPagDivisa = txtVenPagDivisa.Text
            .VenPagImportDivisa = txtVenPagImportDivisa.Text
            .VenPagControl = txtVenPagControl.Text
            .VenPagSituació = txtVenPagSituació.Text
            If IsDate(txtVenPagDataSituació.Text) Then
                .VenPagDataSituació = CDate(txtVenPagDataSituació.Text)
            Else
                .VenPagDataSituació = pbDataBuida
            End If
            .VenPagObservacions = txtVenPagObservacions.Text
            ' The record is saved before the reference document is written on its own connection.
            .Desar(LaActual)
            'El camp VenPagRefDocument es desa a AssentDet.AsdRefDocument si hi ha assentament, altrament a VencimPaga.VenPagRefDocument
            xConnexio = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            xConnexio.Open()
            xAsdIdDet = 0
            ' A non-empty txtAsdIdDet sends the reference to that AssentDet row; otherwise it goes
            ' to the VencimPaga row with this VenPagId.
            If IsNothing(txtAsdIdDet.Text) = False And txtAsdIdDet.Text <> "" Then
                xAsdIdDet = txtAsdIdDet.Text
                xSql = "UPDATE AssentDet SET AsdRefDocument = ? WHERE AsdIdDet = " & xAsdIdDet
            Else
                xSql = "UPDATE VencimPaga SET VenPagRefDocument = ? WHERE VenPagId = " & .VenPagId
            End If
            xComanda = New OleDb.OleDbCommand(xSql, xConnexio)
            ' OleDb binds parameters by position to the ? placeholder, so the name given here does
            ' not matter.
            xComanda.Parameters.AddWithValue("@RefDocument", txtRefDocument.Text)
            xComanda.ExecuteNonQuery()
            xComanda.Dispose()
            xConnexio.Close()
            xConnexio.Dispose()
            ' Closing raises FormClosing, which sets mFormClosing so the LostFocus handlers that
            ' follow skip their work.
            Me.Close()
        End With

        xClsVencimPaga = Nothing

    End Sub

    ''' <summary>
    ''' Opens Calendari at the box's date, or at today if the box holds no valid date.
    ''' </summary>
    Private Sub xTxtTriaData(xControl As TextBox)

        Dim xClsData As DateTime

        xClsData = Today.Date
        If IsDate(xControl.Text) Then xClsData = xControl.Text
        xClsData = Calendari(xClsData)
        ' #12:00:00 AM# equals the default Date value and is read as no date chosen, so the box
        ' keeps its text.
        If xClsData <> #12:00:00 AM# Then xControl.Text = xClsData
    End Sub

    Private Sub txtVenPagBanc_TextChanged(sender As Object, e As EventArgs) Handles txtVenPagBanc.TextChanged

    End Sub

End Class
