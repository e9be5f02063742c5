Imports System.IO
Imports System.Xml

Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels the form for issued or received invoices. The series is shown only for issued ones.
    ''' </summary>
    Private Sub zConfigurar_Emeses_Rebudes()
        ' Any state other than issued, including neither option checked, is set up as received.
        If optEmeses.Checked Then
            grpVenCom.Text = Trad("Vendes{ES}Ventas", "", False)
            lblCliProNom.Text = Trad("Nom Client{ES}Nombre Cliente", "", False)
            ' The series label and tag box share one visibility, so they show or hide together.
            lblSèrie.Visible = True
            txtTagSèrie.Visible = True
        Else
            grpVenCom.Text = Trad("Compres{ES}Compras", "", False)
            lblCliProNom.Text = Trad("Nom Proveïdor{ES}Nombre Proveedor", "", False)
            lblSèrie.Visible = False
            txtTagSèrie.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads back the accounts and rates btnLlegir_Click saves under "ImportarXmlFactures". A
    ''' missing key keeps what the designer set.
    ''' </summary>
    Private Sub zLlegirSettings()
        ' The flag is "E" for issued and "R" for received, read from the option at load time.
        ' Other code reading mEmesesRebudes sees this value until it is set again.
        mEmesesRebudes = IIf(optEmeses.Checked, "E", "R")
        ' Each GetSetting passes the box's current text as its default, so the first run keeps the
        ' designer values.
        txtSeleccionaIvaCompte1.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte1", txtSeleccionaIvaCompte1.Text)
        txtSeleccionaIvaCompte2.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte2", txtSeleccionaIvaCompte2.Text)
        txtSeleccionaIvaCompte3.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte3", txtSeleccionaIvaCompte3.Text)
        txtSeleccionaIvaCompte4.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte4", txtSeleccionaIvaCompte4.Text)
        txtSeleccionaIvaCompte5.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte5", txtSeleccionaIvaCompte5.Text)
        txtSeleccionaIvaCompte6.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte6", txtSeleccionaIvaCompte6.Text)
        txtSeleccionaIvaCompte7.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte7", txtSeleccionaIvaCompte7.Text)
        numIvaPerc1.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc1", numIvaPerc1.Text)
        numIvaPerc2.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc2", numIvaPerc2.Text)
        numIvaPerc3.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc3", numIvaPerc3.Text)
        numIvaPerc4.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc4", numIvaPerc4.Text)
        numIvaPerc5.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc5", numIvaPerc5.Text)
        numIvaPerc6.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc6", numIvaPerc6.Text)
        txtDefVenComCompte0.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "DefVenComCompte", txtDefVenComCompte0.Text)
        txtSeleccionaRecEqCompte.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "RecEqCompte", txtSeleccionaRecEqCompte.Text)
        txtSeleccionaDescompteCompte.Text = GetSetting(Application.ProductName, "ImportarXmlFactures", "DescompteCompte", txtSeleccionaDescompteCompte.Text)
        ' CheckedChanged only fires on a change, so the groups are brought in line with the boxes'
        ' current state here.
        grpDivisa.Visible = chkDivisa.Checked
        grpRectificatives.Visible = chkRectificatives.Checked
        grpSuplerts.Visible = chkSuplerts.Checked
    End Sub

    ''' <summary>
    ''' A tag must be a valid XML name, else it is cleared. A tag the chosen file lacks is shown
    ''' yellow.
    ''' </summary>
    Private Sub zVerificarTagXml(ByVal xTextBox As TextBox)
        ' The trimmed text is written back, so both the check and any later use of the tag drop
        ' outer spaces.
        xTextBox.Text = Trim(xTextBox.Text)
        ' The colour is reset first, so a tag fixed after an earlier miss loses its yellow.
        xTextBox.BackColor = SystemColors.Window
        ' A blank tag is allowed: it stays white and is not looked up.
        If xTextBox.Text = "" Then Exit Sub
        Try
            XmlConvert.VerifyName(xTextBox.Text)
        Catch ex As XmlException
            xTextBox.Text = ""
            xTextBox.Focus()
            Exit Sub
        End Try
        ' With no existing file the tag is only checked for syntax and stays white. Otherwise the
        ' whole file is parsed again for each tag box that loses focus.
        If File.Exists(txtArxiuXmlCamí.Text) Then
            If zNodes(txtArxiuXmlCamí.Text, "//*[local-name()='" & xTextBox.Text & "']").Count = 0 Then xTextBox.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Nodes of the file matching an XPath written with local-name(), so any namespace prefix works.
    ''' </summary>
    Private Function zNodes(xArxiuXml As String, xXPath As String) As XmlNodeList
        Dim lDoc As New XmlDocument
        ' The file is parsed on every call with no caching. An exception from Load is not caught
        ' here and goes to the caller.
        lDoc.Load(xArxiuXml)
        Return lDoc.SelectNodes(xXPath)
    End Function

    ''' <summary>
    ''' XML numbers use a dot; they are handed on in the current culture. Other text stays as is.
    ''' </summary>
    Private Function zValorXml(xNode As XmlNode) As String
        If xNode Is Nothing Then Return ""
        Dim lText As String = Trim(xNode.InnerText)
        Dim lNum As Double
        ' Only text with a dot is parsed, so integers and codes such as "0012" keep their leading
        ' zeros. For example, "1234.50" becomes 1234.5, and CStr writes "1234,5" under a comma
        ' culture; the trailing zero is lost. Text like "A.B" fails TryParse and is returned
        ' unchanged.
        If lText.Contains(".") AndAlso Double.TryParse(lText, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, lNum) Then Return CStr(lNum)
        Return lText
    End Function

    ''' <summary>
    ''' Text of the first element named xTag anywhere in the file, or "" when there is none.
    ''' </summary>
    Private Function GetTagValue(xArxiuXml As String, xTag As String) As String
        ' A blank tag returns "" before the file is loaded.
        If Trim(xTag) = "" Then Return ""
        ' FirstOrDefault gives Nothing when no element matches, and zValorXml turns that into "".
        Return zValorXml(zNodes(xArxiuXml, "//*[local-name()='" & Trim(xTag) & "']").Cast(Of XmlNode)().FirstOrDefault())
    End Function

    ''' <summary>
    ''' As GetTagValue, inside the seller party (the supplier of a received invoice).
    ''' </summary>
    Private Function GetTagValueSellerParty(xArxiuXml As String, xTag As String) As String
        If Trim(xTag) = "" Then Return ""
        ' The match is the first in document order among the descendants of any SellerParty
        ' element.
        Return zValorXml(zNodes(xArxiuXml, "//*[local-name()='SellerParty']//*[local-name()='" & Trim(xTag) & "']").Cast(Of XmlNode)().FirstOrDefault())
    End Function

    ''' <summary>
    ''' Sum of xTag under TaxableBase over the invoice-level taxes (not the lines').
    ''' </summary>
    Private Function GetTagValueTaxableBase(xArxiuXml As String, xTag As String) As Double
        Return zSumaImpostos(xArxiuXml, "TaxableBase", xTag)
    End Function

    ''' <summary>
    ''' Sum of xTag under TaxAmount over the invoice-level taxes (not the lines').
    ''' </summary>
    Private Function GetTagValueTaxAmount(xArxiuXml As String, xTag As String) As Double
        Return zSumaImpostos(xArxiuXml, "TaxAmount", xTag)
    End Function

    ''' <summary>
    ''' Sums every Invoice/TaxesOutputs/Tax/&lt;xGrup&gt;/&lt;xTag&gt; in the file, across all
    ''' invoices and all taxes, then rounds to two decimals. Val reads a dot as the decimal point in
    ''' any culture and gives 0 for text that is not numeric. For example, amounts 100.25 and 50.10
    ''' give 150.35.
    ''' </summary>
    Private Function zSumaImpostos(xArxiuXml As String, xGrup As String, xTag As String) As Double
        Dim lSuma As Double = 0
        ' A blank tag returns 0 without loading the file.
        If Trim(xTag) = "" Then Return 0
        For Each lNode As XmlNode In zNodes(xArxiuXml, "//*[local-name()='Invoice']/*[local-name()='TaxesOutputs']/*[local-name()='Tax']/*[local-name()='" & xGrup & "']/*[local-name()='" & Trim(xTag) & "']")
            lSuma += Val(lNode.InnerText)
        Next
        Return Math.Round(lSuma, 2)
    End Function

    ''' <summary>
    ''' One Factura per Invoice of the file. Each tax goes to the slot of the form whose VAT rate
    ''' (numIvaPerc1 to 6) it has, or to slot 7 when no rate matches; two taxes of one slot add up.
    ''' </summary>
    Private Function GetFacturesFromXml(xArxiuXml As String) As Factura()
        Dim lFactures As New List(Of Factura)
        ' The six rates are read once per call. Their order fixes slot indexes 0 to 5.
        Dim lPercs As Decimal() = {numIvaPerc1.Value, numIvaPerc2.Value, numIvaPerc3.Value, numIvaPerc4.Value, numIvaPerc5.Value, numIvaPerc6.Value}
        ' A missing node counts as 0. Val makes "21.00" and "21" both equal 21, so either form can
        ' match a rate.
        Dim lNum = Function(xNode As XmlNode, xXPath As String) As Double
                       Dim lN As XmlNode = xNode.SelectSingleNode(xXPath)
                       Return If(lN Is Nothing, 0, Val(lN.InnerText))
                   End Function
        ' A missing node gives "", trimmed like every other text value.
        Dim lText = Function(xNode As XmlNode, xXPath As String) As String
                        Dim lN As XmlNode = xNode.SelectSingleNode(xXPath)
                        Return If(lN Is Nothing, "", Trim(lN.InnerText))
                    End Function
        ' Invoice elements are found at any depth, each giving one Factura in document order.
        For Each lInv As XmlNode In zNodes(xArxiuXml, "//*[local-name()='Invoice']")
            ' The arrays hold slots 0 to 6 and are recreated for each invoice, so totals never
            ' carry over between invoices.
            Dim lBase(6) As Double, lQuota(6) As Double, lRecQuota(6) As Double, lPerc(6) As String, lRecPerc(6) As String
            For Each lTax As XmlNode In lInv.SelectNodes("*[local-name()='TaxesOutputs']/*[local-name()='Tax']")
                Dim lTaxRate As Double = lNum(lTax, "*[local-name()='TaxRate']")
                ' FindIndex uses exact Double equality and returns the first match. If two rate
                ' boxes hold the same value, only the lower slot is used.
                Dim s As Integer = Array.FindIndex(lPercs, Function(p) CDbl(p) = lTaxRate)
                ' With rates 21, 10 and 4 in boxes 1 to 3, a tax at 5 goes to slot 6. A second
                ' unmatched rate, say 2, is added to the same slot, and lPerc(6) keeps the last
                ' one seen.
                If s < 0 Then s = 6
                lPerc(s) = CStr(lTaxRate)
                lBase(s) += lNum(lTax, "*[local-name()='TaxableBase']/*[local-name()='TotalAmount']")
                lQuota(s) += lNum(lTax, "*[local-name()='TaxAmount']/*[local-name()='TotalAmount']")
                Dim lRec As String = lText(lTax, "*[local-name()='EquivalenceSurcharge']")
                ' The surcharge percentage is stored only when present, normalised through Val.
                ' For example, "5.20" becomes 5.2.
                If lRec <> "" Then lRecPerc(s) = CStr(Val(lRec))
                ' Surcharge amounts add up even when no percentage was given.
                lRecQuota(s) += lNum(lTax, "*[local-name()='EquivalenceSurchargeAmount']/*[local-name()='TotalAmount']")
            Next
            Dim lLínies As New List(Of InvoiceLine)
            For Each lLin As XmlNode In lInv.SelectNodes("*[local-name()='Items']/*[local-name()='InvoiceLine']")
                ' Each line takes the first Tax found under it. Its rate is passed as raw text,
                ' not matched to a slot.
                lLínies.Add(New InvoiceLine(lText(lLin, "*[local-name()='ItemDescription']"), lNum(lLin, "*[local-name()='Quantity']"), lText(lLin, "*[local-name()='UnitOfMeasure']"),
                                            lNum(lLin, "*[local-name()='UnitPriceWithoutTax']"), lNum(lLin, "*[local-name()='TotalCost']"),
                                            lText(lLin, ".//*[local-name()='Tax']/*[local-name()='TaxRate']"),
                                            lNum(lLin, ".//*[local-name()='Tax']/*[local-name()='TaxableBase']/*[local-name()='TotalAmount']"),
                                            lNum(lLin, ".//*[local-name()='Tax']/*[local-name()='TaxAmount']/*[local-name()='TotalAmount']")))
            Next
            Dim lTot As String = "*[local-name()='InvoiceTotals']/"
            ' SelectSingleNode takes only the first Discount of GeneralDiscounts.
            Dim lDte As String = lTot & "*[local-name()='GeneralDiscounts']/*[local-name()='Discount']/"
            ' The tax type code comes from the invoice's first tax only. The transaction date is
            ' the first TransactionDate anywhere under the invoice.
            lFactures.Add(New Factura(lNum(lInv, lTot & "*[local-name()='InvoiceTotal']"), lNum(lInv, lTot & "*[local-name()='TotalGrossAmount']"),
                                      lText(lInv, "*[local-name()='TaxesOutputs']/*[local-name()='Tax']/*[local-name()='TaxTypeCode']"),
                                      lPerc(0), lBase(0), lQuota(0), lPerc(1), lBase(1), lQuota(1), lPerc(2), lBase(2), lQuota(2), lPerc(3), lBase(3), lQuota(3),
                                      lPerc(4), lBase(4), lQuota(4), lPerc(5), lBase(5), lQuota(5), lPerc(6), lBase(6), lQuota(6),
                                      lRecPerc(0), lRecQuota(0), lRecPerc(1), lRecQuota(1), lRecPerc(2), lRecQuota(2), lRecPerc(3), lRecQuota(3),
                                      lRecPerc(4), lRecQuota(4), lRecPerc(5), lRecQuota(5), lRecPerc(6), lRecQuota(6),
                                      lText(lInv, lDte & "*[local-name()='DiscountReason']"), lText(lInv, lDte & "*[local-name()='DiscountRate']"),
                                      lNum(lInv, lDte & "*[local-name()='DiscountAmount']"),
                                      lText(lInv, ".//*[local-name()='TransactionDate']"), lLínies))
        Next
        ' A file with no Invoice element gives an empty array.
        Return lFactures.ToArray()
    End Function

    Private Sub btnTriaSuplertsCCost0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaSuplertsCCost0.Click
        ' The picker starts from the current centre. An empty result leaves the box unchanged.
        Dim mCent As String = TriaCentre(txtDefSuplertsCCost0.Text)
        If mCent <> "" Then txtDefSuplertsCCost0.Text = mCent
    End Sub

    ''' <summary>
    ''' A blank box starts the picker at "7" for issued (sales) and at "6" for received (purchases).
    ''' </summary>
    Private Sub btnTriaVenComCompte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaVenComCompte0.Click
        ' For example, a blank box with issued checked opens the picker at "7". A typed account is
        ' passed on as the starting point instead.
        Dim strCompte As String = TriaCompte(IIf(txtDefVenComCompte0.Text = "", IIf(optEmeses.Checked, "7", "6"), txtDefVenComCompte0.Text))
        ' An empty result, as from a dismissed picker, keeps the current account.
        If strCompte <> "" Then txtDefVenComCompte0.Text = strCompte
    End Sub

    Private Sub chkDivisa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDivisa.CheckedChanged
        ' Hides or shows the currency settings as the box changes.
        grpDivisa.Visible = chkDivisa.Checked
    End Sub

    Private Sub chkRectificatives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRectificatives.CheckedChanged
        ' Hides or shows the corrective-invoice settings as the box changes.
        grpRectificatives.Visible = chkRectificatives.Checked
    End Sub

    Private Sub chkSuplerts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuplerts.CheckedChanged
        ' Hides or shows the supplement settings as the box changes.
        grpSuplerts.Visible = chkSuplerts.Checked
    End Sub

    ''' <summary>
    ''' One handler serves all these tag boxes. The sender is always one of them, so the cast to
    ''' TextBox holds.
    ''' </summary>
    Private Sub txtTag_LostFocus(sender As Object, e As EventArgs) Handles txtTagDivisaCanvi.LostFocus, txtTagDivisaMoneda.LostFocus, txtTagRecBase.LostFocus,
            txtTagRecData.LostFocus, txtTagRecImpRecEq.LostFocus, txtTagRecImportIVA.LostFocus, txtTagRecNumFac.LostFocus, txtTagRecSerie.LostFocus,
            txtTagSuplertsImport0.LostFocus
        zVerificarTagXml(CType(sender, TextBox))
    End Sub

End Class
