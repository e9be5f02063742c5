' Reads one XML invoice file chosen by the user and loads its invoices into the grid DGV1, one row
' per invoice. btnLlegir_Click first saves the account and VAT-rate choices with SaveSetting and
' checks that the file exists. It then sets which grid columns are visible from the tag text boxes
' and reads header fields once from the file with the GetTagValue family of helpers. Finally it
' adds a row for every Factura returned by GetFacturesFromXml, mixing those shared header values
' with per-invoice amounts. The other handlers only fill the form's inputs (file path, cost
' centre, VAT and discount accounts), so those must be set before reading for their values to
' reach the rows.
Imports System
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports System.String
Imports System.IO
Imports System.Xml.XPath


Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds grid rows from the XML file at txtArxiuXmlCamí. Every failure inside the Try is shown
    ''' as a message box, and the handler returns with the cursor restored and the generate button
    ''' hidden.
    ''' </summary>
    Private Sub btnLlegir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlegirXML.Click
        Dim strTemp, strTagNom As String
        Dim factures As Factura()
        Try
            ' Hidden first: on success the only later step is zComprovacionsPrèvies, and on
            ' failure the Catch hides it again.
            btnGenerarAssentaments.Visible = False

            ' VB SaveSetting stores these values under the application's name, section
            ' "ImportarXmlFactures". They are written before the file check, so the choices
            ' persist even when the path is wrong. There are seven VAT account keys but only six
            ' percentage keys.
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte1", txtSeleccionaIvaCompte1.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte2", txtSeleccionaIvaCompte2.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte3", txtSeleccionaIvaCompte3.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte4", txtSeleccionaIvaCompte4.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte5", txtSeleccionaIvaCompte5.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte6", txtSeleccionaIvaCompte6.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaCompte7", txtSeleccionaIvaCompte7.Text)

            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc1", numIvaPerc1.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc2", numIvaPerc2.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc3", numIvaPerc3.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc4", numIvaPerc4.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc5", numIvaPerc5.Text)
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "IvaPerc6", numIvaPerc6.Text)


            ' The default sales/purchase account, stored with the same section and key scheme.
            SaveSetting(Application.ProductName, "ImportarXmlFactures", "DefVenComCompte", txtDefVenComCompte0.Text)

            SaveSetting(Application.ProductName, "ImportarXmlFactures", "RecEqCompte", txtSeleccionaRecEqCompte.Text)

            SaveSetting(Application.ProductName, "ImportarXmlFactures", "DescompteCompte", txtSeleccionaDescompteCompte.Text)


            ' The path is kept in the form field mCamíArxiu. The later reads use
            ' txtArxiuXmlCamí.Text directly, which holds the same value here.
            mCamíArxiu = txtArxiuXmlCamí.Text
            If Not System.IO.File.Exists(mCamíArxiu) Then
                ' The "#" placeholder in the translated text is replaced with the typed path
                ' before showing it.
                strTemp = Trad("El document Xml  #  no existeix.{ES}El documento Xml  #  no existe.", "", False)
                strTemp = Strings.Replace(strTemp, "#", txtArxiuXmlCamí.Text)
                MsgBox(strTemp)
                Exit Sub
            End If

            ' Answering No keeps the existing rows, and the new invoices are appended after them.
            If Me.DGV1.Rows.Count > 0 Then
                If MsgBox("Voleu esborrar abans les " & Me.DGV1.Rows.Count & " files de l'actual llista ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.DGV1.Rows.Clear()
                End If
            End If

            strTagNom = ""

            ' Camps columnes de la graella

            Dim strtagCliProNif As String = Me.txtTagCliProNif.Text
            ' The tag names are snapshotted from the text boxes once. The column visibility below
            ' and the header reads further down both depend on whether each one is empty.
            Dim strTagCliProNom As String = Me.txtTagCliProNom.Text
            Dim strTagDataFra As String = Me.txtTagDataFra.Text
            Dim strTagDataAss As String = Me.txtTagDataAss.Text
            Dim strTagDataVencim As String = Me.txtTagDataVencim.Text
            Dim strTagCtaBanc As String = Me.txtTagIBAN.Text
            Dim strTagTagDescripció As String = Me.txtTagDescripció.Text
            Dim strTagNumFra As String = Me.txtTagNúmFra.Text
            Dim strTagSèrie As String = Me.txtTagSèrie.Text
            Dim strTagTotalFra As String = Me.txtTagTotalFra.Text
            Dim strTagCarrer As String = Me.txtTagCarrer.Text
            Dim strTagPoblació As String = Me.txtTagPoblació.Text
            Dim strTagCodiPostal As String = Me.txtTagCodiPostal.Text
            Dim strTagPaís As String = Me.txtTagPaís.Text

            Dim strDefCCost0 As String = Me.txtDefCCost0.Text
            Dim strCCost(2) As String

            Dim arrVenComImport(2) As String
            arrVenComImport(0) = Me.txtTagVenComImport0.Text

            Dim strSuplertsImport0 As String = Me.txtTagSuplertsImport0.Text
            Dim strDefCCost0a As String
            Dim strRecTipus As String = Me.txtTagRecTipus.Text
            Dim strRecData As String = Me.txtTagRecData.Text
            Dim strRecSerie As String = Me.txtTagRecSerie.Text
            Dim strRecNumFac As String = Me.txtTagRecNumFac.Text
            Dim strRecBase As String = Me.txtTagRecBase.Text
            Dim strRecImportIVA As String = Me.txtTagRecImportIVA.Text
            Dim strDivisaMoneda As String = Me.txtTagDivisaMoneda.Text
            Dim strDivisaCanvi As String = Me.txtTagDivisaCanvi.Text
            Dim strIvaBase As String = Me.txtTagIvaBase.Text
            Dim strIvaTag(2) As String
            Dim strIvaPerc As String = Me.txtTagIvaPerc.Text
            Dim strIvaQuota As String = Me.txtTagIvaQuota.Text
            Dim strtagIvaClave As String = Me.txtTagIvaClave.Text
            Dim strRecEqPerc0 As String = Me.txtTagRecEqPerc0.Text
            Dim strRecEqQuota0 As String = Me.txtTagRecEqQuota0.Text
            Dim cajaTextoDescompteRaó As TextBox = Me.txtTagDescompteRaó
            Dim cajaTextoDescomptePerc As TextBox = Me.txtTagDescomptePerc
            Dim cajaTextoDescompteQuantitat As TextBox = Me.txtTagDescompteQuantitat

            ' A column is shown only when its source tag text box is non-empty. The series column
            ' also requires issued invoices (optEmeses), and the address columns also require a
            ' NIF tag. The tax-band columns 1 to 3 all share the same base, percentage and quota
            ' tags.
            Me.DGV1.Columns("Sèrie").Visible = optEmeses.Checked And strTagSèrie <> ""
            Me.DGV1.Columns("CliProNif").Visible = strtagCliProNif <> ""
            Me.DGV1.Columns("Carrer").Visible = strTagCarrer <> "" And strtagCliProNif <> ""
            Me.DGV1.Columns("Població").Visible = strTagPoblació <> "" And strtagCliProNif <> ""
            Me.DGV1.Columns("CodiPostal").Visible = strTagCodiPostal <> "" And strtagCliProNif <> ""
            Me.DGV1.Columns("País").Visible = strTagPaís <> "" And strtagCliProNif <> ""
            Me.DGV1.Columns("IBAN").Visible = strTagCtaBanc <> ""
            Me.DGV1.Columns("DataVencim").Visible = strTagDataVencim <> ""
            Me.DGV1.Columns("CCost0").Visible = strDefCCost0 <> ""
            Me.DGV1.Columns("VenComImport0").Visible = arrVenComImport(0) <> ""
            Me.DGV1.Columns("IvaCompte1").Visible = Me.txtSeleccionaIvaCompte1.Text <> ""
            Me.DGV1.Columns("Base1").Visible = strIvaBase <> ""
            Me.DGV1.Columns("IvaPerc1").Visible = strIvaPerc <> ""
            Me.DGV1.Columns("IvaQuota1").Visible = strIvaQuota <> ""
            Me.DGV1.Columns("RecEqPerc1").Visible = strRecEqPerc0 <> ""
            Me.DGV1.Columns("RecEqQuota1").Visible = strRecEqQuota0 <> ""
            Me.DGV1.Columns("Base2").Visible = strIvaBase <> ""
            Me.DGV1.Columns("IvaPerc2").Visible = strIvaPerc <> ""
            Me.DGV1.Columns("IvaQuota2").Visible = strIvaQuota <> ""
            Me.DGV1.Columns("RecEqPerc2").Visible = strRecEqPerc0 <> ""
            Me.DGV1.Columns("RecEqQuota2").Visible = strRecEqQuota0 <> ""
            Me.DGV1.Columns("Base3").Visible = strIvaBase <> ""
            Me.DGV1.Columns("IvaPerc3").Visible = strIvaPerc <> ""
            Me.DGV1.Columns("IvaQuota3").Visible = strIvaQuota <> ""
            Me.DGV1.Columns("RecEqPerc3").Visible = strRecEqPerc0 <> ""
            Me.DGV1.Columns("RecEqQuota3").Visible = strRecEqQuota0 <> ""
            Me.DGV1.Columns("IvaClave").Visible = strtagIvaClave <> ""
            Me.DGV1.Columns("SuplertsCCost0").Visible = strDefCCost0a <> ""
            Me.DGV1.Columns("SuplertsImport0").Visible = strSuplertsImport0 <> ""
            Me.DGV1.Columns("RecTipus").Visible = strRecTipus <> ""
            Me.DGV1.Columns("RecData").Visible = strRecData <> ""
            Me.DGV1.Columns("RecSerie").Visible = strRecSerie <> ""
            Me.DGV1.Columns("RecNumFac").Visible = strRecNumFac <> ""
            Me.DGV1.Columns("RecBase").Visible = strRecBase <> ""
            Me.DGV1.Columns("RecImportIVA").Visible = strRecImportIVA <> ""
            Me.DGV1.Columns("DivisaMoneda").Visible = strDivisaMoneda <> ""
            Me.DGV1.Columns("DivisaCanvi").Visible = strDivisaCanvi <> ""

            Dim strFraCompte As String = ""
            Dim strFraCliProNif As String = ""
            Dim strFraCliProNom As String = ""

            ' Dates start at pbDataBuida rather than a default Date, so an unread date keeps that
            ' marker value.
            Dim datFraData As Date = pbDataBuida
            Dim datFraDataAss As Date = pbDataBuida
            Dim datFraDataVen As Date = pbDataBuida

            Dim strFraCtaBanc As String = ""
            Dim strFraTagDescripció As String = ""
            Dim strFraNumFra As String = ""
            Dim strFraSèrie As String = ""
            Dim dblFraTotalFra As Double = 0

            Dim strFraCarrer As String = ""
            Dim strFraPoblació As String = ""
            Dim strFraCodiPostal As String = ""
            Dim strFraPaís As String = ""
            Dim strVenComCompte As String = ""

            Dim strFraCompteVenCom(2) As String
            Dim dblFraImportVenCom As Double = 0

            ' The seven selected VAT accounts are copied into the account column of the seven tax
            ' bands of every row. These are not read from the XML.
            Dim strFraCompteIvaBase As String = Me.txtSeleccionaIvaCompte1.Text
            Dim strFraCompteIvaBase2 As String = Me.txtSeleccionaIvaCompte2.Text
            Dim strFraCompteIvaBase3 As String = Me.txtSeleccionaIvaCompte3.Text
            Dim strFraCompteIvaBase4 As String = Me.txtSeleccionaIvaCompte4.Text
            Dim strFraCompteIvaBase5 As String = Me.txtSeleccionaIvaCompte5.Text
            Dim strFraCompteIvaBase6 As String = Me.txtSeleccionaIvaCompte6.Text
            Dim strFraCompteIvaBase7 As String = Me.txtSeleccionaIvaCompte7.Text

            Dim strIvaClave As String = ""

            Dim datDtaFra As Date = pbDataBuida

            Dim filesImportades As Integer = -1

            Dim jjj, kkk As Integer

            Dim strDescompteCompte As String = Me.txtSeleccionaDescompteCompte.Text
            Dim strFraTexteVacío As String = ""

            Me.Cursor = Cursors.WaitCursor

            ' Paints the status-strip progress bar before the long read. It uses mBPlong
            ' characters, starting as dots.
            Me.ToolStripProcésEnCurs.BackColor = Color.Azure
            Me.ToolStripBarraProgrés.BackColor = Color.Azure
            Me.ToolStripBarraProgrés.Text = StrDup(mBPlong, "·") ' precarrega barra

            Me.ToolStripBarraProgrés.Visible = True

            Dim fActual, fPrimera, fDarrera As Integer
            ' fActual, fPrimera and fDarrera are all 0 here, so the ratio is (0-0+1)/(0-0+1) = 1.
            ' The bar length is therefore mBPlong full blocks, and the counter shows "0 / 0".
            Dim fPercentatgeProcés As Integer = CInt(Int(mBPlong * (fActual - fPrimera + 1) / (fDarrera - fPrimera + 1)))
            Me.ToolStripBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(fPercentatgeProcés, "█") & StrDup(mBPlong, "·"), mBPlong)

            Me.ToolStripProcésEnCurs.Text = fActual & " / " & fDarrera
            ' Refresh forces the status strip to repaint now, since the UI thread stays busy until
            ' the handler ends.
            Me.StatusStrip1.Refresh()


            strFraCompte = ""
            strFraCliProNif = ""
            strFraCliProNom = ""

            datFraData = pbDataBuida
            datFraDataAss = pbDataBuida
            datFraDataVen = pbDataBuida

            strFraCtaBanc = ""
            strFraTagDescripció = ""
            strFraCarrer = ""
            strFraPoblació = ""
            strFraCodiPostal = ""
            strFraPaís = ""
            strFraNumFra = ""
            strFraSèrie = ""
            dblFraTotalFra = 0

            ' One sales/purchase account, taken from the default text box, is used for every row.
            strVenComCompte = txtDefVenComCompte0.Text

            Dim dblBaseIvaA As Double = 0
            Dim dblBaseIvaB As Double = 0
            Dim dblBaseIvaC As Double = 0
            Dim dblBaseIvaD As Double = 0
            Dim dblBaseIvaE As Double = 0
            Dim dblBaseIvaF As Double = 0
            Dim dblBaseIvaG As Double = 0

            Dim sngIvaIvaA As Single = 0
            Dim sngIvaIvaB As Single = 0
            Dim sngIvaIvaC As Single = 0
            Dim sngIvaIvaD As Single = 0
            Dim sngIvaIvaE As Single = 0
            Dim sngIvaIvaF As Single = 0
            Dim sngIvaIvaG As Single = 0

            Dim strSuplertsFraCompte As String = ""
            Dim strSuplertsDoms As String = ""
            Dim dblSuplertsImport0 As Double = 0
            Dim strSuplertsCCost0 As String = ""

            Dim strDivisaIva As String = ""
            Dim strFraRecTipus As String = ""
            datDtaFra = pbDataBuida
            Dim strFraRecSerie As String = ""
            Dim strFraRecNumFac As String = ""

            Dim dblIRecEqAplicat As Double = 0
            Dim dblIRecEqQuota As Double = 0
            Dim dblIBase2 As Double = 0

            Dim strDivisaMoneda0 As String = ""
            Dim dblFraDivisaCanvi As Double = 0

            strIvaClave = ""

            ' Assigna el compte segons opció PGC
            jjj = Len(strFraCompte)
            ' The last character of LaActual.NivellsText is converted implicitly to Integer and
            ' used as the target account length. A non-numeric character makes the conversion
            ' throw, and the error reaches the Catch.
            kkk = Microsoft.VisualBasic.Right(LaActual.NivellsText, 1)
            ' The prefix is 430 for issued invoices and 410 otherwise, then zeros are inserted
            ' after the third digit until the length is kkk. Example with kkk = 8 and an empty
            ' account: "430", "4300", "43000" and so on up to "43000000".
            If jjj < kkk - 3 Then
                If optEmeses.Checked Then
                    strFraCompte = "430" & strFraCompte
                Else
                    strFraCompte = "410" & strFraCompte
                End If
                jjj = Len(strFraCompte)
                Do While jjj < kkk
                    ' On the first pass jjj is 3, so Substring(3, 0) is empty and the zero is just
                    ' appended after the prefix.
                    strFraCompte = strFraCompte.Substring(0, 3) & "0" & strFraCompte.Substring(3, jjj - 3)
                    jjj = Len(strFraCompte)
                Loop
            End If

            strTagNom = Me.txtTagCliProNif.Text
            ' The NIF and name use GetTagValueSellerParty, while the remaining header fields use
            ' plain GetTagValue. Every call reopens the file by its path.
            strFraCliProNif = GetTagValueSellerParty(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagCliProNom.Text
            strFraCliProNom = GetTagValueSellerParty(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagDataFra.Text
            datFraData = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagDataAss.Text
            datFraDataAss = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIBAN.Text
            strFraCtaBanc = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagDescripció.Text
            strFraTagDescripció = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagCarrer.Text
            strFraCarrer = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagPoblació.Text
            strFraPoblació = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagCodiPostal.Text
            strFraCodiPostal = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagPaís.Text
            strFraPaís = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagNúmFra.Text
            strFraNumFra = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagSèrie.Text
            ' The series is read only for issued invoices. For received ones it stays "", which
            ' matches its hidden column.
            If optEmeses.Checked Then strFraSèrie = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagTotalFra.Text
            dblFraTotalFra = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagIvaBase.Text
            ' Each of the seven bases is requested with the same tag and the same helper.
            dblBaseIvaA = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaB = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaC = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaD = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaE = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaF = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)
            strTagNom = Me.txtTagIvaBase.Text
            dblBaseIvaG = GetTagValueTaxableBase(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagIvaQuota.Text
            ' The total VAT quota and total surcharge quota are read with GetTagValueTaxAmount,
            ' one call each.
            Dim dblIvaQuotaTotal As Double = GetTagValueTaxAmount(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagRecEqQuota0.Text
            Dim dblRecEqQuotaTotal As Double = GetTagValueTaxAmount(txtArxiuXmlCamí.Text, strTagNom)

            strTagNom = Me.txtTagDivisaMoneda.Text
            strDivisaMoneda0 = GetTagValue(txtArxiuXmlCamí.Text, strTagNom)

            ' Load data from XML and fill rows into the DataGridView
            factures = GetFacturesFromXml(txtArxiuXmlCamí.Text)

            ' Each row combines the header values read once above, which are identical in every
            ' row, with that invoice's own amounts.
            For Each facturaXml As Factura In factures

                ' Rows.Add with a value list fills columns by position, so this argument order
                ' must match the grid's column order exactly. The invoice number and invoice date
                ' are each passed to two columns, and the trailing "" fills the last column.
                DGV1.Rows.Add(strFraNumFra, strFraSèrie, datFraData, datFraDataAss, strFraCompte, strFraCliProNom, strFraCliProNif,
                                      strFraCarrer, strFraPoblació, strFraCodiPostal, strFraPaís, strFraNumFra, facturaXml.totalCost, datFraData,
                                      strVenComCompte, strDefCCost0, facturaXml.totalGrossAmount, strSuplertsFraCompte, strSuplertsCCost0, dblSuplertsImport0, strFraCompteIvaBase,
                                      facturaXml.taxableBaseTotalAmount1, facturaXml.taxRateIva1, facturaXml.taxAmountTotalAmountIva1, facturaXml.taxRateRecEqIva1, facturaXml.taxAmountTotalAmountRecEqIva1,
                                      strFraCompteIvaBase2, facturaXml.taxableBaseTotalAmount2, facturaXml.taxRateIva2, facturaXml.taxAmountTotalAmountIva2, facturaXml.taxRateRecEqIva2, facturaXml.taxAmountTotalAmountRecEqIva2,
                                      strFraCompteIvaBase3, facturaXml.taxableBaseTotalAmount3, facturaXml.taxRateIva3, facturaXml.taxAmountTotalAmountIva3, facturaXml.taxRateRecEqIva3, facturaXml.taxAmountTotalAmountRecEqIva3,
                                      strFraCompteIvaBase4, facturaXml.taxableBaseTotalAmount4, facturaXml.taxRateIva4, facturaXml.taxAmountTotalAmountIva4, facturaXml.taxRateRecEqIva4, facturaXml.taxAmountTotalAmountRecEqIva4,
                                      strFraCompteIvaBase5, facturaXml.taxableBaseTotalAmount5, facturaXml.taxRateIva5, facturaXml.taxAmountTotalAmountIva5, facturaXml.taxRateRecEqIva5, facturaXml.taxAmountTotalAmountRecEqIva5,
                                      strFraCompteIvaBase6, facturaXml.taxableBaseTotalAmount6, facturaXml.taxRateIva6, facturaXml.taxAmountTotalAmountIva6, facturaXml.taxRateRecEqIva6, facturaXml.taxAmountTotalAmountRecEqIva6,
                                      strFraCompteIvaBase7, facturaXml.taxableBaseTotalAmount7, facturaXml.taxRateIva7, facturaXml.taxAmountTotalAmountIva7, facturaXml.taxRateRecEqIva7, facturaXml.taxAmountTotalAmountRecEqIva7,
                                      strIvaClave, strDescompteCompte, facturaXml.discountReason, facturaXml.discountRate, facturaXml.discountAmount, strFraCtaBanc, strFraRecTipus, datDtaFra, strFraRecSerie, strFraRecNumFac,
                                      dblIRecEqAplicat, dblIRecEqQuota, strDivisaMoneda0, dblFraDivisaCanvi, "")

                ' The counter starts at -1, so after n invoices it equals n-1. It is therefore at
                ' least 0 only when at least one row was added.
                filesImportades += 1

            Next

            If Me.chkSuplerts.Checked Then

            End If

            ' Neteja camps buits amb valors per defecte
            If LaActual.OpcióCostos Then
                ' Afegeix camps per defecte
                If strDefCCost0 = "" And dblFraImportVenCom <> 0 Then strDefCCost0 = txtDefCCost0.Text
                If chkSuplerts.Checked Then
                    If strSuplertsCCost0 = "" And dblSuplertsImport0 <> 0 Then strSuplertsCCost0 = txtDefSuplertsCCost0.Text
                End If
            End If
            ' Selecting cell (0,0) needs at least one row. When earlier rows were kept, this is
            ' the first of those, not the first imported invoice.
            If filesImportades >= 0 Then
                DGV1.CurrentCell = DGV1(0, 0)
            End If

            Me.Cursor = Cursors.Default
            ' The cursor is restored before zComprovacionsPrèvies, which runs only when the whole
            ' read succeeded.
            zComprovacionsPrèvies()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
            Me.btnGenerarAssentaments.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first grid row whose IvaPerc0 cell text equals ivaPerc, ignoring case, or
    ''' Nothing when no row matches. The cell value is turned to text with ToString before
    ''' comparing.
    ''' </summary>
    Private Function ObtenirFilaConvinada(ivaPerc As String) As DataGridViewRow
        For Each fila As DataGridViewRow In DGV1.Rows
            If String.Equals(fila.Cells("IvaPerc0").Value.ToString(), ivaPerc, StringComparison.OrdinalIgnoreCase) Then
                Return fila
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Opens a file dialog limited to .xml files and copies the chosen path into txtArxiuXmlCamí
    ''' only when the user confirms with OK.
    ''' </summary>
    Private Sub btnTriaArxiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiu.Click
        OpenFileDialog1 = New OpenFileDialog
        With OpenFileDialog1
            .FileName = txtArxiuXmlCamí.Text
            .DefaultExt = "xml"
            ' The dialog starts in the folder of the current path when that file exists, and
            ' otherwise in LaActual.CarpetaUbicació.
            If File.Exists(.FileName) Then
                .InitialDirectory = Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If
            .Filter = "XML Files (*.xml)|*.xml"
            .FilterIndex = 1
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtArxiuXmlCamí.Text = .FileName
            End If
        End With
        ' A new dialog is created on every click and disposed here, so nothing from a previous
        ' pick is reused.
        OpenFileDialog1.Dispose()
    End Sub
    Private Sub btnTriaCCost0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCCost0.Click
        Dim strTria As String

        ' The current cost centre is passed to TriaCentre, and an empty result leaves the text box
        ' unchanged.
        strTria = TriaCentre(Me.txtDefCCost0.Text)
        If strTria <> "" Then Me.txtDefCCost0.Text = strTria
    End Sub

    ''' <summary>
    ''' Lets the user pick the account for VAT band 1. The same pattern is repeated for bands 2 to 7
    ''' and for the discount account.
    ''' </summary>
    Private Sub btnSeleccionaIvaCompte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte1.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte1.Text = "" Then
            ' With no account typed yet, the search starts from "7" for issued invoices and "6"
            ' for received ones. Otherwise it starts from the current account.
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte1.Text
        End If

        strTria = TriaCompte(strActual)

        ' An empty result from TriaCompte keeps the previous account.
        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte1.Text = strTria
        End If

    End Sub
    Private Sub btnSeleccionaIvaCompte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte2.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte2.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte2.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte2.Text = strTria
        End If

    End Sub

    Private Sub btnSeleccionaIvaCompte3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte3.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte3.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte3.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte3.Text = strTria
        End If

    End Sub

    Private Sub btnSeleccionaIvaCompte4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte4.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte4.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte4.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte4.Text = strTria
        End If

    End Sub

    Private Sub btnSeleccionaIvaCompte5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte5.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte5.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte5.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte5.Text = strTria
        End If

    End Sub

    Private Sub btnSeleccionaIvaCompte6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte6.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte6.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte6.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte6.Text = strTria
        End If

    End Sub
    Private Sub btnSeleccionaIvaCompte7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaIvaCompte7.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaIvaCompte7.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaIvaCompte7.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaIvaCompte7.Text = strTria
        End If

    End Sub
    Private Sub btnTriaVenComCompte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim str As String


    End Sub
    ''' <summary>
    ''' Picks the discount account copied into every row, using the same "7"/"6" starting rule as
    ''' the VAT account buttons.
    ''' </summary>
    Private Sub btnSeleccionaDescompteCompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionaDescompteCompte.Click
        Dim strActual, strTria As String

        If Me.txtSeleccionaDescompteCompte.Text = "" Then
            strActual = IIf(Me.optEmeses.Checked, "7", "6")
        Else
            strActual = Me.txtSeleccionaDescompteCompte.Text
        End If

        strTria = TriaCompte(strActual)

        If strTria <> "" Then
            Me.txtSeleccionaDescompteCompte.Text = strTria
        End If

    End Sub

End Class
