' Collects a range of cost centre codes, a date range and a range of budget codes, then prints
' them through Crystal Reports. On load the form fills its defaults from LaActual, translates its
' captions when the language is not CA, previews the configured account lists and sets whether the
' centre boxes are enabled. btnLlistar loads one of two report files and points every report table
' at the current company database. It then passes the account lists read from the ComptesIngressos
' and ComptesGastos settings, plus the ranges, as report parameters, and shows the report in a
' frmCrViewer. The two configuration buttons edit those same settings and refresh the preview
' afterwards.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows

Public Class frmPerduesIGuanysPressupost

    ''' <summary>
    ''' The handler name does not match the form's name, but the Handles clause binds it to this
    ''' form's FormClosing. It unchecks the menu entry on pbfrmMenúGeneral on every close, whatever
    ''' the close reason.
    ''' </summary>
    Private Sub frmExtractesPressupostCentres_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        pbfrmMenúGeneral.mnuCostosLlistatExtracteCentre.Checked = False
    End Sub

    Private Sub frmPerduesIGuanysPressupost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The two-element declaration is replaced by the array that CentreMinMax returns. Element
        ' 0 becomes the default lower code and element 1 the default upper code.
        Dim pafrmCtaMinMax(1) As String

        pafrmCtaMinMax = LaActual.CentreMinMax
        txtCodiA.Text = pafrmCtaMinMax(0)
        ' Both code boxes accept at most the operative centre length plus NivellMaxLong
        ' characters, and txtCodiZ copies the limit from txtCodiA.
        txtCodiA.MaxLength = LaActual.LongitudCentreCostOperatiu + LaActual.NivellMaxLong
        txtCodiZ.Text = pafrmCtaMinMax(1)
        txtCodiZ.MaxLength = txtCodiA.MaxLength
        dtpA.Value = LaActual.DataInici
        dtpZ.Value = LaActual.DataFi

        chkDivises.Checked = LaActual.OpcióDivisa
        ' When OpcióDivisa is off, the checkbox is hidden and also unchecked, so pDivises always
        ' reaches the report as False in that case.
        chkDivises.Visible = LaActual.OpcióDivisa : lblDivises.Visible = LaActual.OpcióDivisa

        ' Catalan text is the design-time text. For any other language, every control with a
        ' non-empty Tag has its text passed through Trad with the Tag and current text. Only
        ' direct children of controls whose name starts with "groupbox" (any case) are reached;
        ' deeper nesting keeps the design text.
        If pbIdiomaActual <> "CA" Then
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
            For Each ctrl In Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text)
                If LCase(Strings.Left(ctrl.name, 8)) = "groupbox" Then
                    For Each subCtrl In ctrl.Controls
                        If subCtrl.tag <> "" Then subCtrl.text = Trad(subCtrl.tag, subCtrl.text)
                    Next
                End If
            Next
        End If
        ' Translation runs first, then the read-only boxes are filled from the saved settings.
        previsualitzarComptes()

        ' Calling the handler directly applies the enabled state for the initial checkbox value,
        ' because CheckedChanged fires only when the value changes.
        chkCompta_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Validates and normalises the ranges, builds the report with all parameters, and shows it.
    ''' Any exception inside the Try restores the cursor and shows a message, and the viewer form
    ''' stays hidden.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        Dim fCrViewer = New frmCrViewer

        ' Trimmed values are written back into the boxes, so later length checks and comparisons
        ' see no surrounding spaces.
        txtCodiA.Text = Trim(txtCodiA.Text) : txtCodiZ.Text = Trim(txtCodiZ.Text)
        txtPressupostA.Text = Trim(txtPressupostA.Text) : txtPressupostZ.Text = Trim(txtPressupostZ.Text)

        ' A one-sided centre range becomes a single-code range; for example A="100", Z="" gives
        ' Z="100". Both empty stops before the report is loaded. This check runs even when
        ' chkCompta is unchecked and the boxes are disabled.
        If Len(txtCodiZ.Text) = 0 Then
            If Len(txtCodiA.Text) = 0 Then
                MsgBox(Trad(3523, "Escolliu al menys un compte inicial"))
                txtCodiA.Focus() : Exit Sub
            Else
                txtCodiZ.Text = txtCodiA.Text
            End If
        Else
            If Len(txtCodiA.Text) = 0 Then txtCodiA.Text = txtCodiZ.Text
        End If

        Dim pTmp As Object
        Dim pVeureSumesAnteriors As Boolean
        Dim paCta, paCtaMax As String

        Dim paPresupost, paPresupostMax As String
        Dim paData As DateTime = dtpA.Value, paDataMax As DateTime = dtpZ.Value
        ' A reversed date range is swapped through the Object temporary, so paData is always the
        ' earlier date.
        If paData > paDataMax Then
            pTmp = paData : paData = paDataMax : paDataMax = pTmp
        End If
        ' Earlier totals are requested only when the range starts after LaActual.DataInici. A
        ' start equal to DataInici gives False.
        pVeureSumesAnteriors = (paData > LaActual.DataInici)

        Dim crtableLogoninfos As New TableLogOnInfos
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        Dim CrTables As Tables
        Dim CrTable As Table

        Try
            Me.Cursor = Cursors.WaitCursor

            ' chkCompta selects the centre variant of the report. Both files are read from the
            ' application's startup folder and open with the group tree panel.
            If chkCompta.Checked Then
                fCrViewer.mCryRpt.Load(Application.StartupPath & "\ExtractesPerduesIGuanysPressupostCentre.rpt")
                fCrViewer.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            Else
                fCrViewer.mCryRpt.Load(Application.StartupPath & "\ExtractesPerduesIGuanysPressupost.rpt")
                fCrViewer.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
            End If

            ' Only the database path and password are set. Applying them to each table makes the
            ' report read LaActual.Camí instead of whatever source is stored in the .rpt file.
            With crConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            CrTables = fCrViewer.mCryRpt.Database.Tables
            For Each CrTable In CrTables
                crtableLogoninfo = CrTable.LogOnInfo
                crtableLogoninfo.ConnectionInfo = crConnectionInfo
                CrTable.ApplyLogOnInfo(crtableLogoninfo)
            Next

            ' Gestionar valores de presupuesto
            If Len(txtPressupostZ.Text) = 0 Then
                If Len(txtPressupostA.Text) = 0 Then
                    ' No hacer nada si ambos campos están vacíos
                Else
                    txtPressupostZ.Text = txtPressupostA.Text
                End If
            Else
                If Len(txtPressupostA.Text) = 0 Then
                    txtPressupostA.Text = txtPressupostZ.Text
                End If
            End If

            ' With chkCompta checked, nine 9s are appended to the upper code, so under string
            ' comparison an upper code "200" becomes "200999999999". That value sorts after longer
            ' codes beginning with 200, such as "200150". The swap compares strings, not numbers,
            ' so "90" counts as greater than "100".
            paCta = txtCodiA.Text : paCtaMax = txtCodiZ.Text
            If chkCompta.Checked Then paCtaMax &= "999999999"
            If paCta > paCtaMax Then
                pTmp = paCta : paCta = paCtaMax : paCtaMax = pTmp
            End If
            paPresupost = txtPressupostA.Text : paPresupostMax = txtPressupostZ.Text

            ' Each setting holds comma-separated account codes, which are split and trimmed. A
            ' missing key yields an empty string, which splits into one empty element, so the
            ' report parameter then receives a single empty value.
            Dim txtIngresosCaso As String = GetSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia")
            Dim ingressosCaso() As String = txtIngresosCaso.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtIngresosCaso1 As String = GetSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes")
            Dim ingressos1Caso() As String = txtIngresosCaso1.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris")
            Dim gastosCaso() As String = txtGastosCaso.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso1 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial")
            Dim gastos1Caso() As String = txtGastosCaso1.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso2 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentServeis")
            Dim gastos2Caso() As String = txtGastosCaso2.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso52 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsImmobles")
            Dim gastos52Caso() As String = txtGastosCaso52.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso62 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsEquips")
            Dim gastos62Caso() As String = txtGastosCaso62.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso3 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteSuministres")
            Dim gastos3Caso() As String = txtGastosCaso3.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso4 As String = GetSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances")
            Dim gastos4Caso() As String = txtGastosCaso4.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosCaso42 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis")
            Dim gastos42Caso() As String = txtGastosCaso42.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament")
            Dim gastosPub() As String = txtGastosPub.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub1 As String = GetSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat")
            Dim gastosPub1() As String = txtGastosPub1.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub3 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses")
            Dim gastosPub3() As String = txtGastosPub3.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub4 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacióImmobilitzatMaterial")
            Dim gastosPub4() As String = txtGastosPub4.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub5 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents")
            Dim gastosPub5() As String = txtGastosPub5.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub6 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs")
            Dim gastosPub6() As String = txtGastosPub6.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub12 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservació")
            Dim gastosPub12() As String = txtGastosPub12.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub13 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteAjudes")
            Dim gastosPub13() As String = txtGastosPub13.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub14 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies")
            Dim gastosPub14() As String = txtGastosPub14.Split(","c).Select(Function(c) c.Trim()).ToArray()

            Dim txtGastosPub15 As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteInversió")
            Dim gastosPub15() As String = txtGastosPub15.Split(","c).Select(Function(c) c.Trim()).ToArray()

            ' PartidaIndirectes is read from the ComptesGastos section and passed as one unsplit
            ' string.
            Dim txtIngresosCaso14 As String = GetSetting(Application.ProductName, "ComptesGastos", "PartidaIndirectes")

            ' Each list fills the multi-value parameter with the same name plus a "p" prefix, so
            ' every name must exist in whichever report file was loaded. A failure is reported
            ' inside PasarValoresMultiples, and execution continues with the next parameter.
            PasarValoresMultiples("pCompteAltresIngressosActivitatPròpia", ingressosCaso, fCrViewer)
            PasarValoresMultiples("pCompteSubvencionsITransferènciesRebudes", ingressos1Caso, fCrViewer)
            PasarValoresMultiples("pCompteSousISalaris", gastosCaso, fCrViewer)
            PasarValoresMultiples("pCompteSeguretatSocial", gastos1Caso, fCrViewer)
            PasarValoresMultiples("pCompteArrendamentServeis", gastos2Caso, fCrViewer)
            PasarValoresMultiples("pCompteArrendamentsICànonsImmobles", gastos52Caso, fCrViewer)
            PasarValoresMultiples("pCompteArrendamentsICànonsEquips", gastos62Caso, fCrViewer)
            PasarValoresMultiples("pCompteSuministres", gastos3Caso, fCrViewer)
            PasarValoresMultiples("pComptePrimaAssegurances", gastos4Caso, fCrViewer)
            PasarValoresMultiples("pCompteCompraBensIAltresServeis", gastos42Caso, fCrViewer)
            PasarValoresMultiples("pCompteAprovisionament", gastosPub, fCrViewer)
            PasarValoresMultiples("pComptePublicitat", gastosPub1, fCrViewer)
            PasarValoresMultiples("pCompteTreballsRealitzatsAltresEmpreses", gastosPub3, fCrViewer)
            PasarValoresMultiples("pCompteAmortitzacióImmobilitzatMaterial", gastosPub4, fCrViewer)
            PasarValoresMultiples("pCompteServeisProfessionalsIndependents", gastosPub5, fCrViewer)
            PasarValoresMultiples("pCompteAltresTributs", gastosPub6, fCrViewer)
            PasarValoresMultiples("pCompteReparacionsIConservació", gastosPub12, fCrViewer)
            PasarValoresMultiples("pCompteAjudes", gastosPub13, fCrViewer)
            PasarValoresMultiples("pCompteViatgesIEstancies", gastosPub14, fCrViewer)
            PasarValoresMultiples("pCompteInversió", gastosPub15, fCrViewer)

            ' Single values go through PasParamCR, unlike the account lists above, which need one
            ' discrete value per code.
            PasParamCR(fCrViewer.mCryRpt, "pPartidaIndirectes", txtIngresosCaso14)

            ' The code range, including any appended 9s, is passed after the swap, so pCompteA is
            ' never greater than pCompteZ.
            PasParamCR(fCrViewer.mCryRpt, "pCompteA", Trim$(paCta))
            PasParamCR(fCrViewer.mCryRpt, "pCompteZ", Trim$(paCtaMax))
            PasParamCR(fCrViewer.mCryRpt, "pDataA", paData)
            PasParamCR(fCrViewer.mCryRpt, "pDataZ", paDataMax)
            PasParamCR(fCrViewer.mCryRpt, "pDivises", chkDivises.Checked)
            PasParamCR(fCrViewer.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(fCrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(fCrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(fCrViewer.mCryRpt, "pSaltarPàginaCadaCompte", chkSepPag.Checked)
            ' This flag was computed from the already-ordered start date.
            PasParamCR(fCrViewer.mCryRpt, "pVeureSumesAnteriors", pVeureSumesAnteriors)

            ' After the earlier fill, this is true only when both budget boxes were empty. The
            ' report is already loaded and parameterised, but it is never shown, and the cursor
            ' returns to the arrow.
            If txtPressupostA.Text = "" And txtPressupostZ.Text = "" Then
                MsgBox(Trad("Ompliu els camps de pressupost.{ES}Rellene los campos de presupuesto.", ""), MsgBoxStyle.Exclamation)
                Me.Cursor = Cursors.Arrow : Exit Sub
            End If

            ' Budget codes are ordered with the same string comparison as centre codes before
            ' being passed.
            If paPresupost > paPresupostMax Then
                pTmp = paPresupost : paPresupost = paPresupostMax : paPresupostMax = pTmp
            End If
            PasParamCR(fCrViewer.mCryRpt, "pPressupostA", Trim$(paPresupost))
            PasParamCR(fCrViewer.mCryRpt, "pPressupostZ", Trim$(paPresupostMax))

            With fCrViewer.CrystalReportViewer1
                ' The report source is assigned only after every parameter is set, and Refresh
                ' makes the viewer run the report with those values.
                .ReportSource = fCrViewer.mCryRpt : .Refresh()
            End With

            fCrViewer.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The message joins the form name, the method name, fCR(1) and the exception text,
            ' matching the format used in PasarValoresMultiples.
            Me.Cursor = Cursors.Default : MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' An empty result from TriaCentre leaves the box unchanged, so backing out of the picker keeps
    ''' the typed code.
    ''' </summary>
    Private Sub btnTriaCentreA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreA.Click
        Dim pafrmCtaCodi As String = txtCodiA.Text
        pafrmCtaCodi = TriaCentre(pafrmCtaCodi)
        If pafrmCtaCodi <> "" Then txtCodiA.Text = pafrmCtaCodi
    End Sub

    ''' <summary>
    ''' Mirrors the lower-bound picker for the upper centre code.
    ''' </summary>
    Private Sub btnTriaCentreZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCentreZ.Click
        Dim pafrmCtaCodi As String = txtCodiZ.Text
        pafrmCtaCodi = TriaCentre(pafrmCtaCodi)
        If pafrmCtaCodi <> "" Then txtCodiZ.Text = pafrmCtaCodi
    End Sub
    ''' <summary>
    ''' Shared by both budget buttons. The picker opens even for a read-only box, but its result is
    ''' then discarded, and focus returns to the box in every case.
    ''' </summary>
    Private Sub zTriaCodiPressupost(ByVal ptxt As System.Windows.Forms.TextBox)
        Dim pCtaCodi As String = TriaCodiPressupost(ptxt.Text)
        If Not ptxt.ReadOnly Then
            If pCtaCodi <> "" Then ptxt.Text = pCtaCodi
        End If
        Me.ActiveControl = ptxt
    End Sub

    Private Sub btnTriaPressupstA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaPressupstA.Click
        zTriaCodiPressupost(txtPressupostA)
    End Sub

    Private Sub btnTriaPressupostZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaPressupostZ.Click
        zTriaCodiPressupost(txtPressupostZ)
    End Sub

    ''' <summary>
    ''' The centre boxes are editable only when chkCompta is checked. Their contents are still
    ''' validated and passed to the report either way.
    ''' </summary>
    Private Sub chkCompta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCompta.CheckedChanged
        If chkCompta.Checked = False Then
            txtCodiA.Enabled = False
            txtCodiZ.Enabled = False
        Else
            txtCodiA.Enabled = True
            txtCodiZ.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens frmComptesIngressos modally, and the preview is refreshed only after that dialog
    ''' closes, so it shows the settings just saved.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnConfiguraCompteCompres.Click
        Dim d = New frmComptesIngressos()
        With d : .ShowDialog() : End With
        previsualitzarComptes()
    End Sub


    ''' <summary>
    ''' Opens frmComptesGastos modally and then refreshes the preview in the same way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnConfiguraComptaVendes.Click
        Dim c = New frmComptesGastos()
        With c : .ShowDialog() : End With
        previsualitzarComptes()

    End Sub

    ''' <summary>
    ''' GetAllSettings returns a two-column array of key and value, or Nothing when the section has
    ''' no entries. Only the values are joined with ", ", so settings "600, 601" and "640" display
    ''' as "600, 601, 640". When the section is empty, the box keeps whatever text it already had.
    ''' </summary>
    Private Function previsualitzarComptes()
        txtMostraComptesConfiguratsIngressos.ReadOnly = True
        txtMostraComptesConfiguratsGastos.ReadOnly = True

        ' Obtener todos los elementos si existen
        Dim values = GetAllSettings(Application.ProductName, "ComptesIngressos")

        ' Verificar si hay al menos un elemento
        If values IsNot Nothing Then
            ' Limpiar el TextBox por si contiene datos previos
            txtMostraComptesConfiguratsIngressos.Text = ""

            ' Row index runs to the upper bound of the first dimension, and the last row gets no
            ' trailing separator.
            Dim upperBound As Integer = values.GetUpperBound(0) ' Uso de GetUpperBound(0) en lugar de .Length - 1
            Dim i As Integer

            For i = 0 To upperBound
                Dim clave = values(i, 0).ToString()
                Dim value = values(i, 1).ToString()

                ' Agregar el código correspondiente con el formato correcto
                If i = upperBound Then
                    ' No se necesita coma al final del último elemento
                    txtMostraComptesConfiguratsIngressos.Text += value
                Else
                    ' Agregar coma y espacio si no es el último elemento
                    txtMostraComptesConfiguratsIngressos.Text += value & ", "
                End If
            Next
        End If

        ' The expense section is read and joined in the same way into the second preview box.
        Dim values1 = GetAllSettings(Application.ProductName, "ComptesGastos")

        ' Verificar si hay al menos un elemento
        If values1 IsNot Nothing Then
            ' Limpiar el TextBox por si contiene datos previos
            txtMostraComptesConfiguratsGastos.Text = ""

            Dim upperBound As Integer = values1.GetUpperBound(0) ' Uso de GetUpperBound(0) en lugar de .Length - 1
            Dim i As Integer

            For i = 0 To upperBound
                Dim clave = values1(i, 0).ToString()
                Dim value = values1(i, 1).ToString()

                ' Agregar el código correspondiente con el formato correcto
                If i = upperBound Then
                    ' No se necesita coma al final del último elemento
                    txtMostraComptesConfiguratsGastos.Text += value
                Else
                    ' Agregar coma y espacio si no es el último elemento
                    txtMostraComptesConfiguratsGastos.Text += value & ", "
                End If
            Next
        End If
    End Function


    ''' <summary>
    ''' Builds one discrete value per array element and applies them together to the named report
    ''' parameter, so an array of n codes gives n values. Errors are shown and not rethrown, so the
    ''' caller keeps setting the remaining parameters.
    ''' </summary>
    Public Sub PasarValoresMultiples(paramName As String, valores() As String, pfrmCrViewer As frmCrViewer)
        Try
            Dim parameterValues As New CrystalDecisions.Shared.ParameterValues()
            Dim parameterDiscreteValue As CrystalDecisions.Shared.ParameterDiscreteValue

            ' Each value needs a new ParameterDiscreteValue object, because the collection stores
            ' the objects added to it.
            For Each valor As String In valores
                parameterDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
                parameterDiscreteValue.Value = valor
                parameterValues.Add(parameterDiscreteValue)
            Next

            pfrmCrViewer.mCryRpt.DataDefinition.ParameterFields(paramName).ApplyCurrentValues(parameterValues)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
