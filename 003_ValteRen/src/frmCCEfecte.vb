''' <summary>
''' Edits one receivable record, a clsGwCCEfecte, through a form. The caller must set mCarId and
''' mClsComptabilitat before the form loads. Load fills the two combos, loads the record through
''' zCarregarEfecte and copies its fields into the controls. The LostFocus handlers tidy each field
''' as it is typed. zActualitzarClsEfecte copies the controls back into mClsEfecte, and both the
''' save button and FormClosing depend on it. Closing asks about unsaved changes and can cancel the
''' close. A grouping record is loaded into a second instance for display only.
''' </summary>
Public Class frmCCEfecte
    Public mCarId As Long
    Public mClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' Replaced by a fresh instance in zCarregarEfecte during Load, so the one created here is
    ''' never used for data.
    ''' </summary>
    Private mClsEfecte As New clsGwCCEfecte
    ''' <summary>
    ''' Used only to build the grouping label in Load; it is never written back or saved.
    ''' </summary>
    Private mClsCarAgrupació As New clsGwCCEfecte

    Private Sub frmCCEfecte_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Name, Left, Top, Width, Height)

        ' The flag becomes False when copying the controls into the record throws;
        ' zActualitzarClsEfecte has already shown the error by then. The record is then treated as
        ' changed, and answering Yes keeps the form open instead of saving stale values.
        Dim xCòpiaBona As Boolean = True
        Try
            zActualitzarClsEfecte()
        Catch
            xCòpiaBona = False
        End Try

        If Not xCòpiaBona OrElse mClsEfecte.HiHaCanvisPendents(LaActual) Then
            Select Case AvísCanvisPendents(pbCanvisPendents)
                Case MsgBoxResult.Yes
                    ' Yes saves, and the close is cancelled if the copy failed or Desar returns
                    ' False. No closes without saving. Cancel keeps the form open.
                    If Not xCòpiaBona OrElse Not mClsEfecte.Desar(LaActual) Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmCCEfecte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is swallowed and turned into Tab, so it moves to the next control; the form only
        ' sees keys typed in child controls when KeyPreview is set.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmCCEfecte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xFormaPaga() As String, xSituació() As String

        Dim ctrl As Object
        Dim x As Object

        Try
            ' Top is bounded by pbYmax and Left by pbXmax.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, 1000, 800, pbXmax)
            Height = FormSettingHeight(Name, 600, 400, pbYmax)

            Me.Text = Trad(Me.Tag, "", True)

            'traduir els controls del formulari i dels grups
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then
                    ctrl.text = Trad(ctrl.tag, ctrl.text, False)
                End If
                If LCase(Microsoft.VisualBasic.Left(ctrl.name, 3)) = "grp" Then
                    For Each x In ctrl.Controls
                        If x.tag <> "" Then
                            x.text = Trad(x.tag, x.text, False)
                        End If
                    Next
                End If
            Next

            ' Only visibility depends on the currency option; the currency amount is still loaded
            ' and written back either way.
            lblImportDivisa.Visible = LaActual.OpcióDivisa
            txtCarImportDivisa.Visible = LaActual.OpcióDivisa
            txtFacDivisa.Visible = LaActual.OpcióDivisa

            'llenar comboSituació
            comboSituació.Items.Clear()
            ' The combos must be filled before the record is shown, because zSituacióText and
            ' zFormaPagaText look up their text among these items.
            xSituació = LaActual.ccEfectesSituacions
            If Not xSituació Is Nothing Then
                For xSituacióFila As Integer = 0 To xSituació.Count - 1
                    comboSituació.Items.Add(xSituació(xSituacióFila))
                Next
            End If

            'llenar comboFormaPaga
            comboForPag.Items.Clear()
            xFormaPaga = LaActual.ccEfectesForPags
            If Not xFormaPaga Is Nothing Then
                For xFormapagaFila As Integer = 0 To xFormaPaga.Count - 1
                    comboForPag.Items.Add(xFormaPaga(xFormapagaFila))
                Next
            End If

            zCarregarEfecte(mClsComptabilitat, mCarId)

            With mClsEfecte
                txtSerie_Factura_Efecte.Text() = .ClsFactura.xSèrie_i_Número & " . " & .CarFacturaEfecte

                txtCarId.Text() = .CarId
                txtFacId.Text = .CarFactura
                dtpCarVenciment.Value = .CarVenciment
                txtCarImport.Text = Format(.CarImport, "#,0.00")
                txtCarImportDivisa.Text = Format(.CarImportDivisa, "#,0.00")
                txtFacDivisa.Text = .ClsFactura.FacDivisa

                ' The empty-date marker pbDataBuida is shown as blank text; on write-back, blank
                ' or invalid text becomes pbDataBuida again.
                txtCarReclamPagData.Text = IIf(.CarReclamPagData = pbDataBuida, "", .CarReclamPagData)
                txtCarReclamPagNumero.Text = .CarReclamPagNumero

                comboSituació.Text = zSituacióText(.CarSituació)
                ' An empty situation date is shown as today, so the next write-back stores today's
                ' date instead of the empty marker.
                dtpCarDataSituació.Value = IIf(.CarDataSituació = pbDataBuida, Today, .CarDataSituació)
                comboForPag.Text = zFormaPagaText(.CarFormaPaga)
                txtCarObservacions.Text = .CarObservacions
                txtCarObservacions2.Text = .CarObservacions2

                grpAgrupat.Visible = False
                lblAgrupatSerieFacturaEfecte.Text = ""
                txtCarAgrupatId.Text = 0
                ' The grouping panel appears for situation code "@" or a nonzero grouping id. That
                ' record is loaded with the same accounting context as this invoice, only to show
                ' its series and number.
                If .CarSituació = "@" Or .CarAgrupatId <> 0 Then
                    grpAgrupat.Visible = True
                    txtCarAgrupatId.Text() = .CarAgrupatId

                    mClsCarAgrupació = New clsGwCCEfecte
                    mClsCarAgrupació.Carregar(.ClsFactura.ClsComptabilitat, .CarAgrupatId)
                    lblAgrupatSerieFacturaEfecte.Text = mClsCarAgrupació.ClsFactura.xSèrie_i_Número & " . " & mClsCarAgrupació.CarFacturaEfecte
                End If

                txtCarIbanPrefix.Text() = .CarIbanPrefix
                txtCarCCBanc.Text() = .CarCCBanc
                txtCarBic.Text() = .CarBic
                txtCarMandatReferència.Text() = .CarMandatReferència
                txtCarMandatDataSignatura.Text = IIf(.CarMandatDataSignatura = pbDataBuida, "", .CarMandatDataSignatura)

                zMostrarIbanCalculat()
            End With

        Catch ex As Exception
            MsgBox("frmCCEfecte.Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zCarregarEfecte(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xCarId As Long)
        mClsEfecte = New clsGwCCEfecte
        With mClsEfecte
            .Carregar(xClsComptabilitat, xCarId)
        End With
    End Sub

    Private Sub txtCarImport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarImport.GotFocus
        txtCarImport.SelectAll()
    End Sub

    Private Sub txtCarImport_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarImport.LostFocus
        txtCarImport.Text = PuntToComa(txtCarImport.Text, True)
    End Sub

    Private Sub txtCarImportDivisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarImportDivisa.GotFocus
        txtCarImportDivisa.SelectAll()
    End Sub

    Private Sub txtCarImportDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarImportDivisa.LostFocus
        txtCarImportDivisa.Text = PuntToComa(txtCarImportDivisa.Text, True)
    End Sub

    Private Sub txtCarReclamPagNumero_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarReclamPagNumero.GotFocus
        txtCarReclamPagNumero.SelectAll()
    End Sub
    Private Sub txtCarReclamPagNumero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarReclamPagNumero.LostFocus
        ' CInt rounds away any fractional part, so the field always shows a whole number.
        txtCarReclamPagNumero.Text = CInt(PuntToComa(txtCarReclamPagNumero.Text, True))
    End Sub

    Private Sub txtCarReclamPagData_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarReclamPagData.GotFocus
        txtCarReclamPagData.SelectAll()
    End Sub

    Private Sub txtCarReclamPagData_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarReclamPagData.LostFocus
        ' Trimming first means blank input skips date checking and stays empty, and empty text is
        ' saved as pbDataBuida.
        txtCarReclamPagData.Text = Trim(txtCarReclamPagData.Text)
        If txtCarReclamPagData.Text <> "" Then
            txtCarReclamPagData.Text = ComprovarDates(txtCarReclamPagData, False)
        End If
    End Sub

    Private Sub txtCarMandatDataSignatura_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarMandatDataSignatura.GotFocus
        txtCarMandatDataSignatura.SelectAll()
    End Sub

    Private Sub txtCarMandatDataSignatura_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarMandatDataSignatura.LostFocus
        txtCarMandatDataSignatura.Text = Trim(txtCarMandatDataSignatura.Text)
        If txtCarMandatDataSignatura.Text <> "" Then
            txtCarMandatDataSignatura.Text = ComprovarDates(txtCarMandatDataSignatura, False)
        End If
    End Sub

    Private Sub txtCarIbanPrefix_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarIbanPrefix.LostFocus
        ' The prefix is normalised before the comparison in zMostrarIbanCalculat, so case or
        ' padding alone does not make the suggestion appear.
        txtCarIbanPrefix.Text = Trim(UCase(txtCarIbanPrefix.Text))
        zMostrarIbanCalculat()
    End Sub
    Private Sub txtCarCCBanc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarCCBanc.LostFocus
        Dim xMsg As String
        ' Trad receives both language variants in one string, separated by {ES}.
        xMsg = Trad("Codi de compte erroni{ES}Código de cuenta erróneo", "", False)
        txtCarCCBanc.Text = Trim(txtCarCCBanc.Text)
        If txtCarCCBanc.Text <> "" Then
            ' Only a 20-character code is checked with BancBo. A wrong length or a failed check
            ' shows the message and returns focus, but the text is kept and still written back.
            If Len(txtCarCCBanc.Text) = 20 Then
                If Not (BancBo(txtCarCCBanc.Text)) Then
                    MsgBox(xMsg)
                    txtCarCCBanc.Focus()
                End If
            Else
                MsgBox(xMsg)
                txtCarCCBanc.Focus()
            End If
        End If
        zMostrarIbanCalculat()
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        Try
            zActualitzarClsEfecte()

            With mClsEfecte
                ' Desar's result is not checked here. Me.Close raises FormClosing, which copies
                ' the controls again and checks for pending changes a second time.
                .Desar(.ClsFactura.ClsComptabilitat)
                Me.Close()
            End With

        Catch ex As Exception
            MsgBox("frmCCEfecte.btnSortir_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Function zSituacióText(ByVal xSitCodi) As String
        zSituacióText = ""
        Dim xSituació As String
        'farem un bucle fins trobar el codi coincident amb l'entrada
        For Each xSituació In comboSituació.Items
            ' Matching uses the first character only, with case ignored. The appended space makes
            ' an empty code compare as " " rather than "". The loop does not stop early, so the
            ' last matching item wins. For example, code " r" becomes "R", which matches an item
            ' whose text starts with "R".
            If Microsoft.VisualBasic.Left(Trim(UCase(xSitCodi)) & " ", 1) = Microsoft.VisualBasic.Left(UCase(xSituació), 1) Then
                zSituacióText = xSituació
            End If
        Next
    End Function

    Private Function zFormaPagaText(ByVal xForPagCodi) As String
        zFormaPagaText = ""

        Dim xFormaPaga As String
        'farem un bucle fins trobar el codi coincident amb l'entrada
        For Each xFormaPaga In comboForPag.Items
            ' Only the first character is compared, although write-back keeps two. For example,
            ' code "TR" selects the last item whose text starts with "T".
            If Microsoft.VisualBasic.Left(Trim(UCase(xForPagCodi)) & " ", 1) = Microsoft.VisualBasic.Left(UCase(xFormaPaga), 1) Then
                zFormaPagaText = xFormaPaga
            End If
        Next
    End Function

    Private Sub zMostrarIbanCalculat()
        ' An IBAN is computed with country "ES" only for a valid 20-character account. Other
        ' non-empty text shows "?", and an empty account shows nothing.
        If Len(txtCarCCBanc.Text) = 20 AndAlso BancBo(txtCarCCBanc.Text) Then
            lblIbanCalculat.Text = dcIBAN("ES", txtCarCCBanc.Text)
        Else
            If Trim(txtCarCCBanc.Text) <> "" Then
                lblIbanCalculat.Text = "?"
            Else
                lblIbanCalculat.Text = ""
            End If
        End If

        ' The computed IBAN is shown only while it differs from the prefix field, as a suggestion
        ' that a double-click copies into that field.
        lblIbanCalculat.Visible = lblIbanCalculat.Text <> txtCarIbanPrefix.Text
    End Sub
    Private Sub lblIbanCalculat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIbanCalculat.DoubleClick
        txtCarIbanPrefix.Text = lblIbanCalculat.Text
        lblIbanCalculat.Visible = False
    End Sub
    ''' <summary>
    ''' Copies the editable controls back into mClsEfecte; the ids and grouping fields shown on load
    ''' are not written. Assigning text to numeric or date properties can throw. The error is shown
    ''' and then rethrown, so FormClosing and the save button both see the failure.
    ''' </summary>
    Private Sub zActualitzarClsEfecte()
        Try
            With mClsEfecte
                .CarImport = txtCarImport.Text
                .CarVenciment = dtpCarVenciment.Value
                ' The code is taken from the start of the combo text: two characters here and one
                ' for the situation, then trimmed, matching how the items are looked up on load.
                .CarFormaPaga = Trim(Microsoft.VisualBasic.Left(comboForPag.Text, 2))
                .CarSituació = Trim(Microsoft.VisualBasic.Left(comboSituació.Text, 1))
                .CarDataSituació = dtpCarDataSituació.Value
                .CarObservacions = Trim(txtCarObservacions.Text)
                .CarCCBanc = txtCarCCBanc.Text
                .CarImportDivisa = txtCarImportDivisa.Text
                .CarReclamPagNumero = txtCarReclamPagNumero.Text
                If IsDate(txtCarReclamPagData.Text) Then
                    .CarReclamPagData = txtCarReclamPagData.Text
                Else
                    .CarReclamPagData = pbDataBuida
                End If
                .CarObservacions2 = Trim(txtCarObservacions2.Text)
                .CarIbanPrefix = Trim(txtCarIbanPrefix.Text)
                .CarBic = Trim(txtCarBic.Text)
                .CarMandatReferència = Trim(txtCarMandatReferència.Text)
                .CarMandatDataSignatura = IIf(IsDate(txtCarMandatDataSignatura.Text), txtCarMandatDataSignatura.Text, pbDataBuida)
                .CarConcepteDescriptiuRebut = Trim(txtCarConcepteDescriptiuRebut.Text)
            End With

        Catch ex As Exception
            MsgBox("frmCCEfecte_zActualitzarClsEfecte" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            ' Rethrowing lets callers react; FormClosing relies on it to set xCòpiaBona to False.
            Throw
        End Try
    End Sub

End Class
