Imports System.IO

Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every box and option of the current template from the registry subkey built from
    ''' mEmesesRebudes and mPlantilla, so each kind and each template keeps its own layout. For a
    ''' key never saved, GetSetting returns the given default, or "" when none is given. Ledger
    ''' options in LaActual decide which optional groups are loaded and which are cleared.
    ''' </summary>
    Private Sub zLlegirSettings()

        ' btnLlegir later parses the sheet number from the start of this sheet text, and
        ' zOmplirComboFulls replaces it when the list is refilled.
        txtArxiuExcelCamí.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "Arxiu")
        comboFulls.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FullaExcel")

        zLlegirSettingsPlantilles()

        txtNomPlantilla.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "NomPlantilla")
        ' A missing first row reads as "0".
        txtFilaPrimer.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FilaPrimerMov", "0")
        ' Setting chkTots.Checked raises chkTots_CheckedChanged, which resets txtFilaÚltim to "0".
        ' The stored last row is therefore assigned after the checkbox, or the handler would
        ' overwrite it.
        If GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptTots") = "Y" Then
            chkTots.Checked = True
            txtFilaÚltim.Enabled = False
            txtFilaÚltim.Text = "0"
        Else
            chkTots.Checked = False
            txtFilaÚltim.Enabled = True
            txtFilaÚltim.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FilaÚltimMov", "0")
        End If

        ' Each column box holds a column letter, and an empty value means btnLlegir does not read
        ' that field from the sheet.
        txtColNúmFra.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColNúmFra")
        txtColSèrie.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSèrie")
        txtColDataFra.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataFra")
        ' The assessment-date column defaults to the invoice-date column just loaded, so a
        ' template saved without it reads both dates from the same column.
        txtColDataAss.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataAss", txtColDataFra.Text)
        txtColCliProCompte.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProCompte")
        txtColCliProNom.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProNom")
        txtColCliProNif.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProNif")
        txtColDescripció.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDescripció")
        txtColTotalFra.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColTotalFra")
        txtColCarrer.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCarrer")
        txtColPoblació.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPoblació")
        txtColCodiPostal.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCodiPostal")
        txtColPaís.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPaís")
        txtColRefDocument.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRefDocument")
        txtColComentari.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColComentari")

        ' The due-date column is kept only when at least one of these three ledger options is on.
        ' Otherwise it is cleared and no due date is read.
        If LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli Or LaActual.OpcióVencimPaga Then
            txtColDataVencim.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataVencim")
        Else
            txtColDataVencim.Text = ""
        End If
        ' The IBAN column depends on OpcióCarCli alone.
        If LaActual.OpcióCarCli Then
            txtColIBAN.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIBAN")
        Else
            txtColIBAN.Text = ""
        End If

        ' Each of the three lines has a default account, an account column and an amount column.
        ' btnLlegir ties them together by the same index.
        txtDefVenComCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte0")
        txtColVenComCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte0")
        txtColVenComImport0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport0")
        txtDefVenComCompte1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte1")
        txtColVenComCompte1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte1")
        txtColVenComImport1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport1")
        txtDefVenComCompte2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte2")
        txtColVenComCompte2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte2")
        txtColVenComImport2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport2")

        ' "Y" turns on chkCompletar, which makes btnLlegir expand every non-empty account code it
        ' reads.
        If GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptCompletaDigitsCompte") = "Y" Then
            chkCompletar.Checked = True
        Else
            chkCompletar.Checked = False
        End If

        ' chkSuplerts_Click handles Click, which a change made in code does not raise, so the
        ' group's visibility is set here together with the checkbox.
        If GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptSuplerts") = "Y" Then
            chkSuplerts.Checked = True
            grpSuplerts.Visible = True
        Else
            chkSuplerts.Checked = False
            grpSuplerts.Visible = False
        End If

        ' These boxes are loaded even with supplements off, so switching the option on shows the
        ' stored columns. btnLlegir reads the amount only when the option is on.
        txtDefSuplertsCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefSuplertsCompte0")
        txtColSuplertsCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsCompte0")
        txtColSuplertsImport0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsImport0")

        ' chkRectificatives_CheckedChanged sets the group's visibility only when the value
        ' changes. Setting it here also covers a value that stays the same.
        If GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptRectificatives") = "Y" Then
            chkRectificatives.Checked = True
            grpRectificatives.Visible = True
        Else
            chkRectificatives.Checked = False
            grpRectificatives.Visible = False
        End If

        ' The rectifying columns are loaded whatever the flag, and btnLlegir fills those grid
        ' fields only when chkRectificatives is on.
        txtColRecTipus.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecTipus")
        txtColRecData.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecData")
        txtColRecSerie.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecSerie")
        txtColRecNumFac.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecNumFac")
        txtColRecBase.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecBase")
        txtColRecImportIVA.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecImportIVA")
        txtColRecImpRecEq.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecImpRecEq")

        ' Without OpcióDivisa, the checkbox, its group and both currency boxes are left as they
        ' stand.
        If LaActual.OpcióDivisa Then
            If GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptDivisa") = "Y" Then
                chkDivisa.Checked = True
                grpDivisa.Visible = True
            Else
                chkDivisa.Checked = False
                grpDivisa.Visible = False
            End If
            txtColDivisaMoneda.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDivisaMoneda")
            txtColDivisaCanvi.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDivisaCanvi")
        End If

        ' The key names carry "Ven" where the box names do not (ColVenCCost0 for txtColCCost0).
        ' The keys, not the box names, tie each value to what was stored.
        If LaActual.OpcióCostos Then
            txtColCCost0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost0")
            txtColCCost1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost1")
            txtColCCost2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost2")
            txtDefCCost0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost0")
            txtDefCCost1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost1")
            txtDefCCost2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost2")
            txtColPressupost.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPressupost")
            txtColPartida.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPartida")
            txtColSuplertsCCost0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsCCost0")
            txtDefSuplertsCCost0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefSuplertsCCost0")
        Else
            ' Without cost centres, every centre column and default is emptied. btnLlegir then
            ' reads no centre, and lDefecte has only an empty default to give.
            txtColCCost0.Text = ""
            txtDefCCost0.Text = ""
            txtColCCost1.Text = ""
            txtDefCCost1.Text = ""
            txtColCCost2.Text = ""
            txtDefCCost2.Text = ""
            txtColSuplertsCCost0.Text = ""
            txtDefSuplertsCCost0.Text = ""
        End If

        If LaActual.OpcióIva Then
            txtDefIvaCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte0")
            txtColIvaCompte0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte0")
            txtColIvaBase0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase0")
            txtColIvaPerc0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc0")
            txtColIvaQuota0.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota0")
            txtDefIvaCompte1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte1")
            txtColIvaCompte1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte1")
            txtColIvaBase1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase1")
            txtColIvaPerc1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc1")
            txtColIvaQuota1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota1")
            txtDefIvaCompte2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte2")
            txtColIvaCompte2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte2")
            txtColIvaBase2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase2")
            txtColIvaPerc2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc2")
            txtColIvaQuota2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota2")
            txtColIvaClave.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaClave")
            ' This flag is stored as "S", unlike the "Y" of the other options, and any other value
            ' unchecks the box.
            chkRecEq.Checked = IIf(GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "CheckIvaRec") = "S", True, False)
        Else
            ' Without OpcióIva the three Iva lines and the Clave column are emptied, so no Iva
            ' data or Iva default reaches the grid.
            txtDefIvaCompte0.Text = ""
            txtColIvaCompte0.Text = ""
            txtColIvaBase0.Text = ""
            txtColIvaPerc0.Text = ""
            txtColIvaQuota0.Text = ""
            txtDefIvaCompte1.Text = ""
            txtColIvaCompte1.Text = ""
            txtColIvaBase1.Text = ""
            txtColIvaPerc1.Text = ""
            txtColIvaQuota1.Text = ""
            txtDefIvaCompte2.Text = ""
            txtColIvaCompte2.Text = ""
            txtColIvaBase2.Text = ""
            txtColIvaPerc2.Text = ""
            txtColIvaQuota2.Text = ""
            txtColIvaClave.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Fills comboFulls with one entry per worksheet as "N  Name", where N is the 1-based sheet
    ''' index that btnLlegir parses back. The list is cleared first, so an empty or missing path
    ''' leaves it empty. Excel is started only for this, and the workbook is closed unsaved before
    ''' Excel quits.
    ''' </summary>
    Private Sub zOmplirComboFulls()
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try

            comboFulls.Items.Clear()

            If txtArxiuExcelCamí.Text <> "" Then
                If File.Exists(txtArxiuExcelCamí.Text) Then
                    ExcelApp = New Microsoft.Office.Interop.Excel.Application
                    Dim Wb As Microsoft.Office.Interop.Excel.Workbook = ExcelApp.Workbooks.Open(txtArxiuExcelCamí.Text)
                    If Wb.Worksheets.Count > 0 Then
                        Dim i As Integer
                        For i = 1 To Wb.Worksheets.Count
                            comboFulls.Items.Add(CStr(i) & "  " & Wb.Worksheets(i).Name)
                        Next
                        ' Selecting the first entry puts its text in the combo, so btnLlegir can
                        ' read straight after filling.
                        comboFulls.SelectedIndex = 0
                    End If
                    Wb.Close(False)
                    ExcelApp.Quit()
                End If
            End If

        Catch ex As Exception
            ' On failure Excel is quit if it was started, and the message is shown. The combo
            ' keeps whatever entries were added before the error.
            If ExcelApp IsNot Nothing Then ExcelApp.Quit()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a column-letter box into trimmed upper case, and clears it and returns focus when the
    ''' text fails the check. The first character must be A–Z. For longer text, the rest, taken
    ''' whole, must occur as a run inside the alphabet string: "AB" and "XYZ" pass, while "A1" is
    ''' cleared.
    ''' </summary>
    Private Sub zVerificarCodiCol(ByVal xTextBox As TextBox)
        xTextBox.Text = Trim(UCase(xTextBox.Text))
        ' An empty box is accepted and means the column is not read.
        If Len(xTextBox.Text) > 0 Then
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Microsoft.VisualBasic.Left(xTextBox.Text, 1)) = 0 Then
                xTextBox.Text = ""
                xTextBox.Focus()
                Exit Sub
            End If
            If Len(xTextBox.Text) > 1 Then
                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(xTextBox.Text, 2)) = 0 Then
                    xTextBox.Text = ""
                    xTextBox.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a non-empty choice from the picker replaces the default centre. The default boxes are
    ''' then re-checked so their colour matches the new code.
    ''' </summary>
    Private Sub btnTriaSuplertsCCost0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaSuplertsCCost0.Click
        Dim mCent As String = modValteRen.TriaCentre(txtDefSuplertsCCost0.Text)
        If mCent <> "" Then txtDefSuplertsCCost0.Text = mCent
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaSuplertsCompte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaSuplertsCompte0.Click
        Dim mCompte As String
        ' An empty default opens the account picker at 55, and otherwise at the current code.
        If txtDefSuplertsCompte0.Text = "" Then mCompte = CStr(55) Else mCompte = txtDefSuplertsCompte0.Text
        mCompte = modValteRen.TriaCompte(mCompte)
        If mCompte <> "" Then txtDefSuplertsCompte0.Text = mCompte
        zComprovarComptesDefecte()
    End Sub

    ''' <summary>
    ''' This handles Click, so it follows only the user's clicks. zLlegirSettings sets the
    ''' visibility itself when loading.
    ''' </summary>
    Private Sub chkSuplerts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSuplerts.Click
        If chkSuplerts.Checked Then
            grpSuplerts.Visible = True
        Else
            grpSuplerts.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The column letter is checked when the box loses focus, like the other column boxes below.
    ''' </summary>
    Private Sub txtColSuplertsCompte0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColSuplertsCompte0.LostFocus
        zVerificarCodiCol(txtColSuplertsCompte0)
    End Sub

    ''' <summary>
    ''' After confirmation the settings are saved and the template list is reloaded.
    ''' </summary>
    Private Sub btnGuardarPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarPlantilla.Click
        If MsgBox("Guardar plantilla " & txtNomPlantilla.Text & " en " & mEmesesRebudes & "-" & mPlantilla & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            zDesarSettings()
            zLlegirSettingsPlantilles()
        End If
    End Sub

    Private Sub txtColSuplertsImport0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColSuplertsImport0.LostFocus
        zVerificarCodiCol(txtColSuplertsImport0)
    End Sub

    ''' <summary>
    ''' Switching template stores the chosen name under the top-level key and reloads every box from
    ''' that template's own subkey. optP2 to optP4 do the same with their own texts.
    ''' </summary>
    Private Sub optP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optP1.Click
        mPlantilla = optP1.Text
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "Plantilla", mPlantilla)
        zLlegirSettings()
    End Sub

    Private Sub optP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optP2.Click
        mPlantilla = optP2.Text
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "Plantilla", mPlantilla)
        zLlegirSettings()
    End Sub

    Private Sub optP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optP3.Click
        mPlantilla = optP3.Text
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "Plantilla", mPlantilla)
        zLlegirSettings()
    End Sub

    ''' <summary>
    ''' Both branches reset the last row to "0", and only whether it can be edited differs. In
    ''' all-rows mode the loop stops at the first empty invoice number instead.
    ''' </summary>
    Private Sub chkTots_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTots.CheckedChanged
        If chkTots.Checked Then
            txtFilaÚltim.Enabled = False
            txtFilaÚltim.Text = CStr(0)
        Else
            txtFilaÚltim.Enabled = True
            txtFilaÚltim.Text = CStr(0)
        End If
    End Sub

    ''' <summary>
    ''' This is also raised when code changes Checked, as zLlegirSettings does.
    ''' </summary>
    Private Sub chkRectificatives_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRectificatives.CheckedChanged
        If chkRectificatives.Checked Then
            grpRectificatives.Visible = True
        Else
            grpRectificatives.Visible = False
        End If
    End Sub

    Private Sub optP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optP4.Click
        mPlantilla = optP4.Text
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "Plantilla", mPlantilla)
        zLlegirSettings()
    End Sub

    ''' <summary>
    ''' The rectifying base column is validated on leaving the box.
    ''' </summary>
    Private Sub txtColRecBase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecBase.LostFocus
        zVerificarCodiCol(txtColRecBase)
    End Sub

    Private Sub txtColRecData_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecData.LostFocus
        zVerificarCodiCol(txtColRecData)
    End Sub

    Private Sub txtColRecImportIVA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecImportIVA.LostFocus
        zVerificarCodiCol(txtColRecImportIVA)
    End Sub

    Private Sub txtColRecImpRecEq_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecImpRecEq.LostFocus
        zVerificarCodiCol(txtColRecImpRecEq)
    End Sub

    Private Sub txtColRecNumFac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecNumFac.LostFocus
        zVerificarCodiCol(txtColRecNumFac)
    End Sub

    Private Sub txtColRecSerie_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecSerie.LostFocus
        zVerificarCodiCol(txtColRecSerie)
    End Sub

    ''' <summary>
    ''' Shows or hides the currency group on every change of the check, whether from the user or
    ''' from zLlegirSettings.
    ''' </summary>
    Private Sub chkDivisa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDivisa.CheckedChanged
        If chkDivisa.Checked Then
            grpDivisa.Visible = True
        Else
            grpDivisa.Visible = False
        End If
    End Sub

    Private Sub txtColRecTipus_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRecTipus.LostFocus
        zVerificarCodiCol(txtColRecTipus)
    End Sub

    ''' <summary>
    ''' Both currency columns are validated on leaving, the same way as the other column boxes.
    ''' </summary>
    Private Sub txtColDivisaCanvi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColDivisaCanvi.LostFocus
        zVerificarCodiCol(txtColDivisaCanvi)
    End Sub

    Private Sub txtColDivisaMoneda_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColDivisaMoneda.LostFocus
        zVerificarCodiCol(txtColDivisaMoneda)
    End Sub

    ''' <summary>
    ''' txtColPressupost and txtColPartida are validated on leaving in the same way.
    ''' </summary>
    Private Sub txtColPressupost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColPressupost.LostFocus
        zVerificarCodiCol(txtColPressupost)
    End Sub

    Private Sub txtColPartida_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColPartida.LostFocus
        zVerificarCodiCol(txtColPartida)
    End Sub

End Class
