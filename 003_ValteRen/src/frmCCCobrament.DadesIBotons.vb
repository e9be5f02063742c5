Partial Public Class frmCCCobrament
    Inherits System.Windows.Forms.Form

    ' Tipus de cobrament: E efectiu, T transferència, X xec, P pagaré, V TPV, R rebut.
    Private Sub zCarregarCobrament()
        Try
            mClsCobrament = New clsGwCCCobrament
            mClsCobrament.Carregar(LaActual, mCobrCapId)
            With mClsCobrament
                txtCobrCapId.Text = mCobrCapId
                ' IIf returns an Object, so the value is converted back to a date. An empty stored
                ' date (pbDataBuida) shows today's date instead, so a new collection opens on the
                ' current day.
                dtpCobrCapData.Value = IIf(.CobrCapData = pbDataBuida, Today(), .CobrCapData)
                txtCobrCapClient.Text = .CobrCapClient
                lblClientNom.Text = .xComDescripcióClient
                txtCobrCapCaixa.Text = .CobrCapCaixa
                lblCaixaNom.Text = .xComDescripcióCaixa
                txtCobrCapImport.Text = Format(.CobrCapImport, "0.00")
                txtCobrCapDivisa.Text = .CobrCapDivisa
                txtCobrCapImportDivisa.Text = Format(.CobrCapImportDivisa, "0.00")
                ' A collection with no type yet uses the last type saved under the
                ' "UltimTipusCobrament" setting, or "X" if none is stored. "E" and any code not
                ' listed fall to Case Else and select cash.
                Select Case IIf(.CobrCapTip = "", GetSetting(Application.ProductName, "Settings", "UltimTipusCobrament", "X"), .CobrCapTip)
                    Case "X" : optXec.Checked = True
                    Case "P" : optPagaré.Checked = True
                    Case "T" : optTransferència.Checked = True
                    Case "V" : optTPV.Checked = True
                    Case "R" : optRebutCobrament.Checked = True
                    Case Else : optEfectiu.Checked = True
                End Select
                ' Also set in optTipus_CheckedChanged. It is repeated here because setting Checked
                ' to a value it already has raises no event, so the group's visibility could
                ' otherwise be stale.
                grpXec.Visible = optXec.Checked Or optPagaré.Checked
                '- xec o pagaré
                Dim lXec As New clsGwCCXec
                ' The cheque record is loaded only when one is linked. With CobrCapXec = 0 every
                ' cheque field below shows blank and txtXecId shows 0.
                If .CobrCapXec <> 0 Then lXec.Carregar(LaActual, .CobrCapXec)
                txtXecId.Text = .CobrCapXec
                txtXecNúmero.Text = IIf(.CobrCapXec <> 0, lXec.XecNúmero & "", "")
                txtXecBanc.Text = IIf(.CobrCapXec <> 0, lXec.XecBanc & "", "")
                txtXecObservacions.Text = IIf(.CobrCapXec <> 0, lXec.XecObservacions & "", "")
                txtXecDataValor.Text = IIf(.CobrCapXec <> 0 AndAlso lXec.XecDataValor <> pbDataBuida, lXec.XecDataValor, "")
                ' Builds the default client and cash descriptions from the type and date. A stored
                ' description then replaces the client one, so a text edited by hand survives
                ' reloading.
                zGenerarDescripcióAssent()
                If .CobrCapDescripció <> "" Then txtAsdDescripcióClient.Text = .CobrCapDescripció
                '- efectes
                dgv1.Rows.Clear()
                ' The effects collection must be loaded before it is iterated. xEfectesSuma, used
                ' for the totals below, is read from the same object.
                .CarregarEfectesColecció()
                For Each lEfecte As clsGwCCEfecte In .ColEfectes
                    ' Values are added in the grid's column order. CarId goes last and is later
                    ' read by name as the row key in zAfegirTriats and btnParcial_Click.
                    dgv1.Rows.Add(lEfecte.ClsFactura.FacSerie, lEfecte.ClsFactura.FacNúmero, lEfecte.CarFacturaEfecte, lEfecte.ClsFactura.FacData, lEfecte.CarVenciment,
                                  lEfecte.CarImport, lEfecte.CarImportDivisa, lEfecte.ClsFactura.FacDivisa, lEfecte.CarFormaPaga, lEfecte.CarSituació,
                                  lEfecte.CarDataSituació, lEfecte.CarObservacions, lEfecte.CarIbanPrefix, lEfecte.CarCCBanc, lEfecte.CarBic, lEfecte.CarId)
                Next
                ' The grid of items to pay is filled only when the company option is on. Otherwise
                ' dgv2 keeps whatever rows it already has.
                If LaActual.OpcióVencimPaga Then
                    dgv2.Rows.Clear()
                    .CarregarEfectesPagarColecció()
                    Dim lProveïdor As New clsGwCompte
                    For Each lPag As clsGwVencimPaga In .ColEfectesPagar
                        ' One account object is reused and reloaded for each payable row, only to
                        ' get the supplier name.
                        lProveïdor.Carregar(LaActual, lPag.VenPagProveidor, Nothing)
                        dgv2.Rows.Add(lPag.VenPagId, lPag.VenPagControl, lPag.VenPagProveidor, lProveïdor.ComDescripció, lPag.VenPagData, lPag.VenPagVenciment,
                                      lPag.VenPagSituació, lPag.VenPagImport, lPag.VenPagBanc, lPag.VenPagObservacions, lPag.VenPagImportDivisa, lPag.VenPagDivisa)
                    Next
                End If
                ' The net total is the receivable items minus the items to pay. For example,
                ' 1,000.00 receivable and 250.00 payable show "750.00", with thousands grouped by
                ' the "#,0.00" format.
                txtTotal.Text = Format(.xEfectesSuma - .xEfectesPagarSuma, "#,0.00")
                txtTotalDiv.Text = Format(.xEfectesSumaDivisa - .xEfectesPagarSumaDivisa, "#,0.00")
                '- un cobrament comptabilitzat ja no es modifica
                Dim lPendent As Boolean = (.CobrCapAscIdCap = 0)
                btnComptabilitzar.Visible = lPendent
                btnConsultarAssentament.Visible = Not lPendent
                btnNouEfecte.Visible = lPendent
                btnEliminarEfecte.Visible = lPendent
                btnParcial.Visible = lPendent
                btnGuardarXec.Visible = lPendent
                ' The buttons for items to pay need both an unposted collection and the company
                ' option to be on.
                btnNouEfectePagar.Visible = lPendent And LaActual.OpcióVencimPaga
                btnEliminarEfectePagar.Visible = lPendent And LaActual.OpcióVencimPaga
                lblPendentDeComptabilitzar.BackColor = IIf(lPendent, Color.Yellow, BackColor)
                lblPendentDeComptabilitzar.Text = IIf(lPendent, Trad("Pendent de comptabilitzar{ES}Pendiente de contabilizar"), Trad("Cobrament comptabilitzat{ES}Cobro contabilizado"))
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " zCarregarCobrament" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zActualitzarClsCobrament()
        With mClsCobrament
            .CobrCapData = dtpCobrCapData.Value.Date
            ' The nested IIf tests the buttons in the same order as the Select Case in
            ' zCarregarCobrament. When none of the first five is checked it stores "E".
            .CobrCapTip = IIf(optXec.Checked, "X", IIf(optPagaré.Checked, "P", IIf(optTransferència.Checked, "T", IIf(optTPV.Checked, "V", IIf(optRebutCobrament.Checked, "R", "E")))))
            .CobrCapClient = txtCobrCapClient.Text
            .CobrCapCaixa = txtCobrCapCaixa.Text
            ' PuntToComa normalises the decimal separator before CDbl. Non-numeric text throws
            ' here, and the exception reaches zDesarCobrament's handler, which reports it and
            ' returns False.
            .CobrCapImport = CDbl(PuntToComa(txtCobrCapImport.Text, True))
            .CobrCapDescripció = txtAsdDescripcióClient.Text
            .CobrCapDivisa = txtCobrCapDivisa.Text
            .CobrCapImportDivisa = CDbl(PuntToComa(txtCobrCapImportDivisa.Text, True))
        End With
    End Sub

    ''' <summary>
    ''' Returns False both when Desar reports failure and on any exception. Every caller uses that
    ''' value to stop before adding items, saving cheques or printing.
    ''' </summary>
    Private Function zDesarCobrament() As Boolean
        Dim xResultat As Boolean = False
        Try
            zActualitzarClsCobrament()
            xResultat = mClsCobrament.Desar(LaActual)
        Catch ex As Exception
            MsgBox(Me.Name & " zDesarCobrament" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xResultat
    End Function

    Private Sub zGenerarDescripcióAssent()
        Dim lTipus As String = ""
        ' The caption of the checked radio button becomes the type word in the description. If
        ' none is checked, the word is empty.
        For Each lOpt As RadioButton In grpTipus.Controls.OfType(Of RadioButton)()
            If lOpt.Checked Then lTipus = lOpt.Text
        Next
        Dim lData As String = Format(dtpCobrCapData.Value, "dd/MM/yy")
        ' Both descriptions are cut to 35 characters. For example, "Cobrament Transferència
        ' 05/03/24" fits in full, but a long client name in the cash line is truncated.
        txtAsdDescripcióClient.Text = Strings.Left(Trad("Cobrament{ES}Cobro") & " " & lTipus & " " & lData, 35)
        txtAsdDescripcióCaixa.Text = Strings.Left(Trad("Cobrament{ES}Cobro") & " " & lData & " " & lblClientNom.Text, 35)
    End Sub

    Private Sub btnTriaCaixa_Click(sender As Object, e As EventArgs) Handles btnTriaCaixa.Click
        ' An empty field starts the account search from "57". Otherwise the search starts from the
        ' current code.
        Dim lCodi As String = TriaCompte(IIf(txtCobrCapCaixa.Text = "", "57", txtCobrCapCaixa.Text))
        If lCodi <> "" Then
            txtCobrCapCaixa.Text = lCodi
            ' Calls the field's LostFocus handler directly, so a picked code goes through the same
            ' handling as one typed by hand.
            txtCobrCapCaixa_LostFocus(sender, e)
        End If
    End Sub

    Private Sub btnTriaClient_Click(sender As Object, e As EventArgs) Handles btnTriaClient.Click
        Dim lCodi As String = TriaCompte(IIf(txtCobrCapClient.Text = "", "430", txtCobrCapClient.Text))
        If lCodi <> "" Then
            txtCobrCapClient.Text = lCodi
            txtCobrCapClient_LostFocus(sender, e)
        End If
    End Sub

    Private Sub btnTriaDivisa_Click(sender As Object, e As EventArgs) Handles btnTriaDivisa.Click
        Dim lCodi As String = TriaDivisa(txtCobrCapDivisa.Text)
        If lCodi <> "" Then
            txtCobrCapDivisa.Text = lCodi
            txtCobrCapDivisa_LostFocus(sender, e)
        End If
    End Sub

    Private Sub optTipus_CheckedChanged(sender As Object, e As EventArgs) Handles optEfectiu.CheckedChanged, optPagaré.CheckedChanged,
            optTPV.CheckedChanged, optTransferència.CheckedChanged, optXec.CheckedChanged
        ' Only the cheque and the promissory note carry cheque data.
        grpXec.Visible = optXec.Checked Or optPagaré.Checked
        ' Changing the choice raises the event on both the unchecked and the newly checked button.
        ' This test makes the description rebuild only once.
        If CType(sender, RadioButton).Checked Then zGenerarDescripcióAssent()
    End Sub

    Private Sub txtXecBanc_Validated(sender As Object, e As EventArgs) Handles txtXecBanc.Validated
        txtXecBanc.Text = Trim(txtXecBanc.Text)
        ' Re-runs the enable check after trimming, so a bank entered only as spaces does not
        ' enable saving.
        txtXecNúmero_TextChanged(sender, e)
    End Sub

    Private Sub txtXecNúmero_TextChanged(sender As Object, e As EventArgs) Handles txtXecNúmero.TextChanged
        ' As when posting, a cheque is kept only with its number and bank.
        btnGuardarXec.Enabled = Trim(txtXecNúmero.Text) <> "" And Trim(txtXecBanc.Text) <> ""
    End Sub

    ''' <summary>
    ''' Saves the cheque or promissory note and links it to the collection, without posting.
    ''' </summary>
    Private Sub btnGuardarXec_Click(sender As Object, e As EventArgs) Handles btnGuardarXec.Click
        Try
            ' Saves the collection header first, so the cheque is stored with the current client,
            ' cash account and amount. If that save fails, nothing is written to the cheque.
            If Not zDesarCobrament() Then Exit Sub
            Dim lXec As New clsGwCCXec
            ' No cheque is linked yet, so a new record is created and its id stored in the
            ' collection. If creation returns 0, the method stops at the next line.
            Dim lNou As Boolean = (mClsCobrament.CobrCapXec = 0)
            If lNou Then mClsCobrament.CobrCapXec = lXec.CrearNouRegistre(LaActual)
            If mClsCobrament.CobrCapXec = 0 Then Exit Sub
            With lXec
                ' Loads the record first, so fields not set below keep their stored values.
                .Carregar(LaActual, mClsCobrament.CobrCapXec)
                .XecBanc = Trim(txtXecBanc.Text)
                .XecCaixa = mClsCobrament.CobrCapCaixa
                .XecClient = mClsCobrament.CobrCapClient
                .XecDataSituació = dtpCobrCapData.Value.Date
                ' A date value that is not a valid date leaves the stored one unchanged.
                If IsDate(txtXecDataValor.Text) Then .XecDataValor = txtXecDataValor.Text
                .XecImport = mClsCobrament.CobrCapImport
                .XecNúmero = Trim(txtXecNúmero.Text)
                .XecObservacions = Trim(txtXecObservacions.Text)
                ' Only a new cheque gets an empty situation; an existing cheque keeps its own.
                If lNou Then .XecSituació = ""
                .Desar(LaActual)
            End With
            ' Saved again so the new CobrCapXec link is stored, then the form is reloaded to show
            ' the cheque id.
            mClsCobrament.Desar(LaActual)
            zCarregarCobrament()
        Catch ex As Exception
            MsgBox(Me.Name & " btnGuardarXec_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNouCobrament_Click(sender As Object, e As EventArgs) Handles btnNouCobrament.Click
        Try
            ' A posted collection is not saved again before switching to a new one.
            If mClsCobrament.CobrCapAscIdCap = 0 Then zDesarCobrament()
            Dim lNouId As Long = New clsGwCCCobrament().CrearNouRegistre(LaActual)
            If lNouId <> 0 Then
                mCobrCapId = lNouId
                zCarregarCobrament()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " btnNouCobrament_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNouEfecte_Click(sender As Object, e As EventArgs) Handles btnNouEfecte.Click
        Dim lFrm As New frmCCTriaEfecteACobrar
        lFrm.mFacClient = txtCobrCapClient.Text
        ' pbTriats is shared, so it is cleared before the dialog to make sure only this dialog's
        ' picks are added.
        pbTriats.Clear()
        lFrm.ShowDialog()
        lFrm.Dispose()
        zAfegirTriats(dgv1, "CarId", False)
    End Sub

    Private Sub btnNouEfectePagar_Click(sender As Object, e As EventArgs) Handles btnNouEfectePagar.Click
        Dim lFrm As New frmCCTriaEfecteAPagar
        pbTriats.Clear()
        lFrm.ShowDialog()
        lFrm.Dispose()
        zAfegirTriats(dgv2, "VenPagId", True)
    End Sub

    ''' <summary>
    ''' Adds the picked items not yet in the grid and sets the amount to the new net total.
    ''' </summary>
    Private Sub zAfegirTriats(xDgv As DataGridView, xColumna As String, xPagar As Boolean)
        Try
            Dim lCol As New Collection
            For Each lId In pbTriats
                ' Ids already shown in the grid column are skipped, so picking an item twice does
                ' not add it twice.
                If Not xDgv.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells(xColumna).Value = lId) Then lCol.Add(lId)
            Next
            ' When nothing new was picked, the method returns without saving or reloading.
            If lCol.Count = 0 Then Exit Sub
            ' The header is saved before the items are attached, so the collection record exists
            ' with the current form values.
            If Not zDesarCobrament() Then Exit Sub
            If xPagar Then mClsCobrament.AfegirEfectesPagar(LaActual, lCol) Else mClsCobrament.AfegirEfectesCobrar(LaActual, lCol)
            zCarregarCobrament()
            ' The amount becomes the net of the reloaded totals. For example, items of 400 and 200
            ' to collect and 100 to pay set it to "500.00". The next line saves it.
            txtCobrCapImport.Text = Format(mClsCobrament.xEfectesSuma - mClsCobrament.xEfectesPagarSuma, "0.00")
            txtCobrCapImportDivisa.Text = Format(mClsCobrament.xEfectesSumaDivisa - mClsCobrament.xEfectesPagarSumaDivisa, "0.00")
            zDesarCobrament()
        Catch ex As Exception
            MsgBox(Me.Name & " zAfegirTriats" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Partial collection: the current item keeps the amount collected, and the rest stays pending
    ''' in a new item of the same invoice.
    ''' </summary>
    Private Sub btnParcial_Click(sender As Object, e As EventArgs) Handles btnParcial.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            Dim lEfecte As New clsGwCCEfecte
            lEfecte.Carregar(LaActual, dgv1.CurrentRow.Cells("CarId").Value)
            ' The default answer is the item's full amount.
            Dim lText As String = InputBox(Trad("Import cobrat de l'efecte{ES}Importe cobrado del efecto"), Text, Format(lEfecte.CarImport, "0.00"))
            If Trim(lText) = "" Then Exit Sub
            Dim lCobrat As Double = Math.Round(CDbl(PuntToComa(lText, True)), 2)
            ' The amount collected must be strictly between zero and the item amount. For example,
            ' with a 500.00 item, both 0 and 500.00 are rejected.
            If lCobrat <= 0 Or lCobrat >= lEfecte.CarImport Then
                MsgBox(Trad("L'import parcial ha de ser més petit que el de l'efecte{ES}El importe parcial debe ser menor que el del efecto"), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim lResta As New clsGwCCEfecte
            ' The remainder is loaded from the same CarId, so it inherits the invoice and payment
            ' fields of the original item.
            lResta.Carregar(LaActual, lEfecte.CarId)
            ' The remainder gets the next free item number of the same invoice.
            lResta.CarFacturaEfecte = lEfecte.ClsFactura.BuscarÚltimCarFacturaEfecte(LaActual) + 1
            lResta.CarImport = Math.Round(lEfecte.CarImport - lCobrat, 2)
            ' The currency amount is split in proportion. For example, 500.00 with 600.00 in
            ' currency and 200.00 collected: the remainder is 300.00 and 600*300/500 = 360.00, so
            ' the current item keeps 240.00.
            lResta.CarImportDivisa = Math.Round(Divideix(lEfecte.CarImportDivisa * lResta.CarImport, lEfecte.CarImport), 2)
            lResta.CarSituació = ""
            ' The current item is reduced only after the remainder has been created.
            If lResta.CrearNouEfecte() Then
                lEfecte.CarImport = lCobrat
                lEfecte.CarImportDivisa = Math.Round(lEfecte.CarImportDivisa - lResta.CarImportDivisa, 2)
                lEfecte.Desar(LaActual)
            End If
            zDesarCobrament()
            zCarregarCobrament()
        Catch ex As Exception
            MsgBox(Me.Name & " btnParcial_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the collection: header, items and items to pay, as shown on the form.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' Prints only after a successful save, so the preview matches the stored data.
        If Not zDesarCobrament() Then Exit Sub
        Dim lDoc As New Printing.PrintDocument
        ' The page handler rebuilds the lines from the form's current contents each time the
        ' preview renders a page.
        AddHandler lDoc.PrintPage, Sub(s As Object, p As Printing.PrintPageEventArgs)
                                       Dim lFont As New Font("Courier New", 9)
                                       Dim y As Single = p.MarginBounds.Top
                                       Dim lLínies As New List(Of String) From {
                                           LaActual.Nom, Text & "  " & txtCobrCapId.Text & "   " & Format(dtpCobrCapData.Value, "dd/MM/yyyy"),
                                           grpClient.Text & ": " & txtCobrCapClient.Text & " " & lblClientNom.Text,
                                           grpCaixa.Text & ": " & txtCobrCapCaixa.Text & " " & lblCaixaNom.Text,
                                           lblImport.Text & ": " & txtCobrCapImport.Text & " " & lblMonedaActual.Text, ""}
                                       For Each lDgv As DataGridView In {dgv1, dgv2}
                                           For Each r As DataGridViewRow In lDgv.Rows
                                               ' Each grid row becomes one line of its visible
                                               ' cells' formatted values joined by two spaces, so
                                               ' hidden id columns are not printed.
                                               lLínies.Add(String.Join("  ", r.Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.Visible).Select(Function(c) c.FormattedValue.ToString())))
                                           Next
                                       Next
                                       For Each lLínia In lLínies
                                           p.Graphics.DrawString(lLínia, lFont, Brushes.Black, p.MarginBounds.Left, y)
                                           ' Lines are spaced by the font's height from the top
                                           ' margin, all on the same page.
                                           y += lFont.GetHeight(p.Graphics)
                                       Next
                                   End Sub
        Using lPrev As New PrintPreviewDialog
            lPrev.Document = lDoc
            lPrev.ShowDialog()
        End Using
    End Sub

End Class
