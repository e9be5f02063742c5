''' <summary>
''' Splits one payment due record, held in pbClsVencimPaga, into up to four parts, each with its own
''' due date, amount and currency amount. The caller must fill that record before the form loads.
''' Load copies the record into read-only fields. Each part amount box reformats itself when it
''' loses focus and refreshes both totals once validated. Accept checks that the parts add up to the
''' original amounts and that each part carrying an amount has a date, then saves parts 2 to 4 as
''' new records and rewrites the original with part 1.
''' </summary>
Public Class frmVencimPagaFraccionar
    ''' <summary>
    ''' Record being split: Load displays it, Accept compares the parts against its amounts and then
    ''' overwrites its amounts and due date, so it must be set before Load runs.
    ''' </summary>
    Public pbClsVencimPaga As New clsGwVencimPaga
    ''' <summary>
    ''' Looked up in Load only to fill the supplier description and NIF labels; the bank object
    ''' below likewise only fills the bank name label.
    ''' </summary>
    Private mClsCompte As clsGwCompte
    Private mClsBanc As clsGwBanc
    ''' <summary>
    ''' Becomes True in FormClosing so the due-date LostFocus handlers stop calling ComprovarDates
    ''' while focus leaves the boxes during closing.
    ''' </summary>
    Private mFormClosing As Boolean

    Private Sub frmVencimPagaFraccionar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            mFormClosing = True
            ' Stores position and size under the form's Name; Load reads them back through the
            ' FormSetting helpers.
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmVencimPagaFraccionar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into a Tab so it moves to the next control, and marking it handled stops
        ' the key going further; Escape closes without saving, as Cancel does.
        If e.KeyChar = vbCr Then SendKeys.Send("{TAB}") : e.Handled = True
        If e.KeyChar = Chr(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmVencimPagaFraccionar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim EtiquetaCtl As Object, EtiquetaGCtl As Object
        mFormClosing = False
        Try
            ' Reads back what FormSettingsDesar stored under Name, passing a default and bounds;
            ' the bounds for Top and Left are three quarters of pbYmax and pbXmax.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 1000, 800, pbXmax)
            Height = FormSettingHeight(Name, 600, 400, pbYmax)
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Any control with a non-empty Tag gets its text from Trad, keyed by that Tag with the
            ' designer text passed along; controls inside a container named with a grp prefix are
            ' handled one level down only, so deeper nesting is not reached.
            For Each EtiquetaCtl In Me.Controls
                If EtiquetaCtl.tag <> "" Then EtiquetaCtl.text = Trad(EtiquetaCtl.tag, EtiquetaCtl.text, False)
                If LCase(Strings.Left(EtiquetaCtl.name, 3)) = "grp" Then
                    For Each EtiquetaGCtl In EtiquetaCtl.Controls
                        If EtiquetaGCtl.tag <> "" Then EtiquetaGCtl.text = Trad(EtiquetaGCtl.tag, EtiquetaGCtl.text, False)
                    Next
                End If
            Next
            '---------------
            With pbClsVencimPaga
                txtVenPagId.Text = .VenPagId
                ' A date equal to pbDataBuida means no date and is shown as an empty box; the
                ' situation date below is treated the same way.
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
                mClsCompte = New clsGwCompte
                ' The supplier code is loaded as an account from LaActual only to show its
                ' description and NIF.
                mClsCompte.Carregar(LaActual, .VenPagProveidor, Nothing)
                lblComDescripció.Text = mClsCompte.ComDescripció
                lblComNif.Text = mClsCompte.ComNif
                txtVenPagBanc.Text = .VenPagBanc
                mClsBanc = New clsGwBanc
                mClsBanc.Carregar(LaActual, .VenPagBanc)
                lblBanNom.Text = mClsBanc.BanNom
                ' Amounts are displayed with two decimals; the currency symbol label comes from
                ' LaActual.
                txtVenPagImport.Text = Format(.VenPagImport, "0.00")
                lblEuro.Text = LaActual.SímbolMoneda
                txtVenPagImportDivisa.Text = Format(.VenPagImportDivisa, "0.00")
                ' Each currency control, including the four part boxes and their total, is shown
                ' only when the accounting has its currency option on and the record has a
                ' currency code.
                txtVenPagImportDivisa.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtVenPagDivisa.Text = .VenPagDivisa
                txtVenPagDivisa.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtImportDiv1.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtImportDiv2.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtImportDiv3.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtImportDiv4.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtImportDivTot.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                lblDivisa.Text = .VenPagDivisa
                lblDivisa.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                lblImportDiv.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                lblImportDiv2.Visible = (.ClsComptabilitat.OpcióDivisa And .VenPagDivisa <> "")
                txtVenPagControl.Text = .VenPagControl
                txtVenPagSituació.Text = .VenPagSituació
                If .VenPagDataSituació = pbDataBuida Then
                    txtVenPagDataSituació.Text = ""
                Else
                    txtVenPagDataSituació.Text = .VenPagDataSituació & ""
                End If
                txtVenPagObservacions.Text = .VenPagObservacions
            End With
        Catch ex As Exception
            MsgBox(Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub txtVenciment1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenciment1.LostFocus
        ' Checks and rewrites the typed date unless closing has started; the other three due-date
        ' boxes work the same way.
        If Not mFormClosing Then txtVenciment1.Text = ComprovarDates(txtVenciment1, True)
    End Sub
    Private Sub txtVenciment2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenciment2.LostFocus
        If Not mFormClosing Then txtVenciment2.Text = ComprovarDates(txtVenciment2, True)
    End Sub
    Private Sub txtVenciment3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenciment3.LostFocus
        If Not mFormClosing Then txtVenciment3.Text = ComprovarDates(txtVenciment3, True)
    End Sub
    Private Sub txtVenciment4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVenciment4.LostFocus
        If Not mFormClosing Then txtVenciment4.Text = ComprovarDates(txtVenciment4, True)
    End Sub

    Private Sub txtImport1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport1.LostFocus
        ' Reads the entry through PuntToComa and CDbl and writes it back with two decimals; an
        ' entry CDbl cannot read throws from this handler, which has no Try.
        txtImport1.Text = Format(CDbl(PuntToComa(txtImport1.Text, True)), "0.00")
    End Sub
    Private Sub txtImport2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport2.LostFocus
        txtImport2.Text = Format(CDbl(PuntToComa(txtImport2.Text, True)), "0.00")
    End Sub
    Private Sub txtImport3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport3.LostFocus
        txtImport3.Text = Format(CDbl(PuntToComa(txtImport3.Text, True)), "0.00")
    End Sub
    Private Sub txtImport4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport4.LostFocus
        txtImport4.Text = Format(CDbl(PuntToComa(txtImport4.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv1.LostFocus
        txtImportDiv1.Text = Format(CDbl(PuntToComa(txtImportDiv1.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv2.LostFocus
        txtImportDiv2.Text = Format(CDbl(PuntToComa(txtImportDiv2.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv3.LostFocus
        txtImportDiv3.Text = Format(CDbl(PuntToComa(txtImportDiv3.Text, True)), "0.00")
    End Sub
    Private Sub txtImportDiv4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv4.LostFocus
        txtImportDiv4.Text = Format(CDbl(PuntToComa(txtImportDiv4.Text, True)), "0.00")
    End Sub

    Private Sub txtImport1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport1.Validated
        ' A change to any part amount, base or currency, recalculates both totals.
        xTotalitzar()
    End Sub
    Private Sub txtImport2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport2.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImport3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport3.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImport4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport4.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv1.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv2.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv3.Validated
        xTotalitzar()
    End Sub
    Private Sub txtImportDiv4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportDiv4.Validated
        xTotalitzar()
    End Sub
    Private Sub xTotalitzar()
        Try
            ' Both totals are rebuilt from all four boxes each time, e.g. 100, 50.5, 0 and 0 give
            ' 150.50; if only a currency box fails, the base total is already written when the
            ' message appears.
            txtImportTot.Text = Format(CDbl(PuntToComa(txtImport1.Text, True)) + CDbl(PuntToComa(txtImport2.Text, True)) + CDbl(PuntToComa(txtImport3.Text, True)) + CDbl(PuntToComa(txtImport4.Text, True)), "0.00")
            txtImportDivTot.Text = Format(CDbl(PuntToComa(txtImportDiv1.Text, True)) + CDbl(PuntToComa(txtImportDiv2.Text, True)) + CDbl(PuntToComa(txtImportDiv3.Text, True)) + CDbl(PuntToComa(txtImportDiv4.Text, True)), "0.00")
        Catch ex As Exception
            MsgBox(Name & " xTotalitzar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the split. Checks run in order and the first failure exits before anything is
    ''' written: first the amount sums, then the dates of parts 1 to 4. Only then are parts 2 to 4
    ''' created, and the original is saved last.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim nou As New clsGwVencimPaga
        Dim sImportOriginal As Double
        Dim sImportDivOriginal As Double
        Dim sVenPagId As Long = 0
        ' Amounts of parts 2 to 4 whose new record got no id; they are added back to the original
        ' so the total amount is kept.
        Dim sImportNoFraccionat As Double = 0
        Dim sImportDivNoFraccionat As Double = 0

        Try
            ' Sums are rounded to cents before the exact comparison so floating-point noise does
            ' not reject a correct split; an unreadable box throws into the catch below before
            ' anything is saved.
            sImportOriginal = Math.Round(CDbl(txtImport1.Text) + CDbl(txtImport2.Text) + CDbl(txtImport3.Text) + CDbl(txtImport4.Text), 2)
            sImportDivOriginal = Math.Round(CDbl(txtImportDiv1.Text) + CDbl(txtImportDiv2.Text) + CDbl(txtImportDiv3.Text) + CDbl(txtImportDiv4.Text), 2)
            ' Both the base and the currency sums must equal the original: an original of 300.00
            ' split as 100, 100, 50 and 0 sums to 250, so the message is shown and nothing is
            ' saved.
            If sImportOriginal <> pbClsVencimPaga.VenPagImport Or sImportDivOriginal <> pbClsVencimPaga.VenPagImportDivisa Then
                Dim t As String = "Els imports fraccionats no sumen com l'import original:" & fCR(2) & _
                            "Import original: " & pbClsVencimPaga.VenPagImport & fCR(1) & _
                            "Suma de fraccionats: " & sImportOriginal
                ' The currency lines are added only when the original or the parts carry a
                ' currency amount.
                If pbClsVencimPaga.VenPagImportDivisa <> 0 Or sImportDivOriginal <> 0 Then
                    t &= fCR(2) & _
                            "Import Divisa original: " & pbClsVencimPaga.VenPagImportDivisa & fCR(1) & _
                            "Suma de Divisa fraccionats: " & sImportDivOriginal
                End If
                MsgBox(Trad(2090.003, t, False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' A part needs a valid date only when its base or currency amount is non-zero, so a
            ' part with both at zero may leave its date blank; focus moves to the bad box before
            ' the message, and later parts are not checked.
            If Not IsDate(txtVenciment1.Text) And (CDbl(txtImport1.Text) <> 0 Or CDbl(txtImportDiv1.Text) <> 0) Then
                txtVenciment1.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Not IsDate(txtVenciment2.Text) And (CDbl(txtImport2.Text) <> 0 Or CDbl(txtImportDiv2.Text) <> 0) Then
                txtVenciment2.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Not IsDate(txtVenciment3.Text) And (CDbl(txtImport3.Text) <> 0 Or CDbl(txtImportDiv3.Text) <> 0) Then
                txtVenciment3.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If Not IsDate(txtVenciment4.Text) And (CDbl(txtImport4.Text) <> 0 Or CDbl(txtImportDiv4.Text) <> 0) Then
                txtVenciment4.Focus()
                MsgBox(Trad(8.013, "Data incorrecta", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'Fraccionar
            If IsDate(txtVenciment2.Text) And (CDbl(txtImport2.Text) <> 0 Or CDbl(txtImportDiv2.Text) <> 0) Then
                ' The same object is reused for parts 2 to 4, so it is cleared before each new id
                ' is requested.
                nou.Buidar()
                sVenPagId = nou.CrearNouRegistre(LaActual)
                ' A zero id skips this part, and its amounts stay in the original below.
                If sVenPagId <> 0 Then
                    With nou
                        ' The id, both amounts and the due date come from this part; the other
                        ' fields set here are copied from the original.
                        .ClsComptabilitat = pbClsVencimPaga.ClsComptabilitat
                        .VenPagAsdIdDet = pbClsVencimPaga.VenPagAsdIdDet
                        .VenPagBanc = pbClsVencimPaga.VenPagBanc
                        .VenPagFormaPaga = pbClsVencimPaga.VenPagFormaPaga
                        .VenPagControl = pbClsVencimPaga.VenPagControl
                        .VenPagData = pbClsVencimPaga.VenPagData
                        .VenPagDataSituació = pbClsVencimPaga.VenPagDataSituació
                        .VenPagDivisa = pbClsVencimPaga.VenPagDivisa
                        .VenPagId = sVenPagId
                        .VenPagImport = CDbl(txtImport2.Text)
                        .VenPagImportDivisa = CDbl(txtImportDiv2.Text)
                        .VenPagObservacions = pbClsVencimPaga.VenPagObservacions
                        .VenPagProveidor = pbClsVencimPaga.VenPagProveidor
                        .VenPagSituació = pbClsVencimPaga.VenPagSituació
                        .VenPagVenciment = CDate(txtVenciment2.Text)
                        .VenPagRefDocument = pbClsVencimPaga.VenPagRefDocument
                        .Desar(LaActual)
                    End With
                Else
                    sImportNoFraccionat += CDbl(txtImport2.Text)
                    sImportDivNoFraccionat += CDbl(txtImportDiv2.Text)
                End If
            End If

            ' Part 3 follows the same rules as part 2.
            If IsDate(txtVenciment3.Text) And (CDbl(txtImport3.Text) <> 0 Or CDbl(txtImportDiv3.Text) <> 0) Then
                nou.Buidar()
                sVenPagId = nou.CrearNouRegistre(LaActual)
                If sVenPagId <> 0 Then
                    With nou
                        .ClsComptabilitat = pbClsVencimPaga.ClsComptabilitat
                        .VenPagAsdIdDet = pbClsVencimPaga.VenPagAsdIdDet
                        .VenPagBanc = pbClsVencimPaga.VenPagBanc
                        .VenPagFormaPaga = pbClsVencimPaga.VenPagFormaPaga
                        .VenPagControl = pbClsVencimPaga.VenPagControl
                        .VenPagData = pbClsVencimPaga.VenPagData
                        .VenPagDataSituació = pbClsVencimPaga.VenPagDataSituació
                        .VenPagDivisa = pbClsVencimPaga.VenPagDivisa
                        .VenPagId = sVenPagId
                        .VenPagImport = CDbl(txtImport3.Text)
                        .VenPagImportDivisa = CDbl(txtImportDiv3.Text)
                        .VenPagObservacions = pbClsVencimPaga.VenPagObservacions
                        .VenPagProveidor = pbClsVencimPaga.VenPagProveidor
                        .VenPagSituació = pbClsVencimPaga.VenPagSituació
                        .VenPagVenciment = CDate(txtVenciment3.Text)
                        .VenPagRefDocument = pbClsVencimPaga.VenPagRefDocument
                        .Desar(LaActual)
                    End With
                Else
                    sImportNoFraccionat += CDbl(txtImport3.Text)
                    sImportDivNoFraccionat += CDbl(txtImportDiv3.Text)
                End If
            End If

            ' Parts are saved one at a time before the original is rewritten, so an exception
            ' partway leaves the earlier parts saved and the original unchanged.
            If IsDate(txtVenciment4.Text) And (CDbl(txtImport4.Text) <> 0 Or CDbl(txtImportDiv4.Text) <> 0) Then
                nou.Buidar()
                sVenPagId = nou.CrearNouRegistre(LaActual)
                If sVenPagId <> 0 Then
                    With nou
                        .ClsComptabilitat = pbClsVencimPaga.ClsComptabilitat
                        .VenPagAsdIdDet = pbClsVencimPaga.VenPagAsdIdDet
                        .VenPagBanc = pbClsVencimPaga.VenPagBanc
                        .VenPagFormaPaga = pbClsVencimPaga.VenPagFormaPaga
                        .VenPagControl = pbClsVencimPaga.VenPagControl
                        .VenPagData = pbClsVencimPaga.VenPagData
                        .VenPagDataSituació = pbClsVencimPaga.VenPagDataSituació
                        .VenPagDivisa = pbClsVencimPaga.VenPagDivisa
                        .VenPagId = sVenPagId
                        .VenPagImport = CDbl(txtImport4.Text)
                        .VenPagImportDivisa = CDbl(txtImportDiv4.Text)
                        .VenPagObservacions = pbClsVencimPaga.VenPagObservacions
                        .VenPagProveidor = pbClsVencimPaga.VenPagProveidor
                        .VenPagSituació = pbClsVencimPaga.VenPagSituació
                        .VenPagVenciment = CDate(txtVenciment4.Text)
                        .VenPagRefDocument = pbClsVencimPaga.VenPagRefDocument
                        .Desar(LaActual)
                    End With
                Else
                    sImportNoFraccionat += CDbl(txtImport4.Text)
                    sImportDivNoFraccionat += CDbl(txtImportDiv4.Text)
                End If
            End If

            'corregir el registre original
            With pbClsVencimPaga
                ' The original keeps part 1 plus any part that got no id, so the stored amounts
                ' still add up: with parts of 100, 100 and 100 and part 3 failing, the original
                ' holds 200 and part 2 holds 100. If part 1 is zero and nothing failed, the
                ' original is saved with zero amounts.
                .VenPagImport = CDbl(txtImport1.Text) + sImportNoFraccionat
                .VenPagImportDivisa = CDbl(txtImportDiv1.Text) + sImportDivNoFraccionat
                ' Part 1 replaces the original's due date whenever it has one, whatever its amounts are.
                If IsDate(txtVenciment1.Text) Then .VenPagVenciment = CDate(txtVenciment1.Text)
                .Desar(LaActual)
            End With

            ' The form closes only after success; on an exception the message is shown and the
            ' form stays open.
            MsgBox(Trad(201, "Procés finalitzat", False), MsgBoxStyle.OkOnly)
            Me.Close()
        Catch ex As Exception
            MsgBox(Name & " btnAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
