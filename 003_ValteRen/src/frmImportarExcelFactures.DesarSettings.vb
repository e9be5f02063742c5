' Switches the form's labels between issued and received invoices, saves the current
' spreadsheet-to-ledger column mapping to the Visual Basic per-user settings store, and reads back
' the names of four saved templates. Every setting lives in the section "ImportarExcelFactures\"
' followed by mEmesesRebudes and then a template suffix, so each mode and template pair keeps its
' own values. mEmesesRebudes, and for saving also mPlantilla, must hold the wanted values before
' either routine runs. zLlegirSettingsPlantilles reads the fixed suffixes P1 to P4. Its labels
' therefore show a name only for a section that zDesarSettings wrote while mPlantilla held one of
' those suffixes.
Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relabels the form for the chosen direction and shows or hides the controls that apply only
    ''' to issued invoices. Each text passed to Trad holds both language variants, split by the {ES}
    ''' marker.
    ''' </summary>
    Private Sub zConfigurar_Emeses_Rebudes()
        If optEmeses.Checked Then
            grpVenCom.Text = modGemWinComú.Trad("Vendes{ES}Ventas", "", False)
            lblCliProCompte.Text = modGemWinComú.Trad("Codi compte Client{ES}Código cuenta Cliente", "", False)
            lblCliProNom.Text = modGemWinComú.Trad("Nom Client{ES}Nombre Cliente", "", False)
            lblSèrie.Text = modGemWinComú.Trad("Sèrie{ES}Serie", "", False)
            lblSèrie.Visible = True
            txtColSèrie.Visible = True
            lblRecEq.Visible = True
            chkRecEq.Visible = True
        Else
            grpVenCom.Text = modGemWinComú.Trad("Compres{ES}Compras", "", False)
            lblCliProCompte.Text = modGemWinComú.Trad("Codi compte Proveïdor{ES}Código cuenta Proveedor", "", False)
            lblCliProNom.Text = modGemWinComú.Trad("Nom Proveïdor{ES}Nombre Proveedor", "", False)
            ' Hiding the series column box and the equivalence-surcharge checkbox does not clear
            ' them. zDesarSettings still writes ColSèrie, and CheckIvaRec when OpcióIva is set,
            ' from these controls in this mode.
            lblSèrie.Visible = False
            txtColSèrie.Visible = False
            lblRecEq.Visible = False
            chkRecEq.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes every mapping field to one settings section, rebuilding the section name on each
    ''' call. For example, if mEmesesRebudes held "E" and mPlantilla held "P2", every key would go
    ''' to "ImportarExcelFactures\EP2". Values are stored exactly as typed in the text boxes, with
    ''' no checks, so an empty box stores an empty string.
    ''' </summary>
    Private Sub zDesarSettings()
        ' The workbook path, sheet name and template name are stored with the mapping, so loading
        ' a template restores the source file as well as its columns.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "Arxiu", txtArxiuExcelCamí.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FullaExcel", comboFulls.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "NomPlantilla", txtNomPlantilla.Text)
        ' Checkbox options are stored as "Y" when checked and as an empty string when not.
        If chkCompletar.Checked Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptCompletaDigitsCompte", "Y")
        Else
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptCompletaDigitsCompte", "")
        End If
        If chkSuplerts.Checked Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptSuplerts", "Y")
        Else
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptSuplerts", "")
        End If
        ' With "all rows" checked, the last row is stored as "0" instead of the text box value.
        ' This overwrites any last row saved earlier for this section.
        If chkTots.Checked Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptTots", "Y")
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FilaÚltimMov", "0")
        Else
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptTots", "")
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FilaÚltimMov", txtFilaÚltim.Text)
        End If
        ' The first data row is saved whatever the state of chkTots.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "FilaPrimerMov", txtFilaPrimer.Text)
        ' The column keys below pair one-to-one with the text boxes of the same suffix. A reader
        ' must use these exact key names, accents included.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColNúmFra", txtColNúmFra.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSèrie", txtColSèrie.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataFra", txtColDataFra.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataAss", txtColDataAss.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProCompte", txtColCliProCompte.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProNom", txtColCliProNom.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCliProNif", txtColCliProNif.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDescripció", txtColDescripció.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColTotalFra", txtColTotalFra.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCarrer", txtColCarrer.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPoblació", txtColPoblació.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColCodiPostal", txtColCodiPostal.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPaís", txtColPaís.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRefDocument", txtColRefDocument.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColComentari", txtColComentari.Text)
        ' Sales or purchase lines have three slots, 0 to 2. Each slot has a default account, a
        ' column for the account and a column for the amount.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte0", txtDefVenComCompte0.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte0", txtColVenComCompte0.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport0", txtColVenComImport0.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte1", txtDefVenComCompte1.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte1", txtColVenComCompte1.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport1", txtColVenComImport1.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenComCompte2", txtDefVenComCompte2.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComCompte2", txtColVenComCompte2.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenComImport2", txtColVenComImport2.Text)
        ' Supplements have a single slot. Its fields are saved even when chkSuplerts is unchecked.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefSuplertsCompte0", txtDefSuplertsCompte0.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsCompte0", txtColSuplertsCompte0.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsImport0", txtColSuplertsImport0.Text)
        If chkRectificatives.Checked Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptRectificatives", "Y")
        Else
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptRectificatives", "")
        End If
        ' The corrective-invoice columns are saved even when chkRectificatives is unchecked.
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecTipus", txtColRecTipus.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecData", txtColRecData.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecSerie", txtColRecSerie.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecNumFac", txtColRecNumFac.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecBase", txtColRecBase.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecImportIVA", txtColRecImportIVA.Text)
        SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColRecImpRecEq", txtColRecImpRecEq.Text)
        ' From here on, each group of keys is written only when the matching option of LaActual is
        ' enabled. When an option is off, its keys are not touched, so values saved earlier stay
        ' in the section.
        If LaActual.OpcióDivisa Then
            If chkDivisa.Checked Then
                SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptDivisa", "Y")
            Else
                SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "OptDivisa", "")
            End If
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDivisaMoneda", txtColDivisaMoneda.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDivisaCanvi", txtColDivisaCanvi.Text)
        End If
        ' One due-date column serves all three options, and it is saved when any one of them is
        ' enabled.
        If LaActual.OpcióVencimCobr Or LaActual.OpcióCarCli Or LaActual.OpcióVencimPaga Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColDataVencim", txtColDataVencim.Text)
        End If
        ' The IBAN column is saved only when OpcióCarCli is enabled and the form is in
        ' issued-invoice mode.
        If LaActual.OpcióCarCli And optEmeses.Checked Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIBAN", txtColIBAN.Text)
        End If
        ' The cost-centre keys carry the "Ven" prefix in both modes. The two modes are kept apart
        ' only by mEmesesRebudes in the section name.
        If LaActual.OpcióCostos Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost0", txtDefCCost0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost0", txtColCCost0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost1", txtDefCCost1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost1", txtColCCost1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefVenCCost2", txtDefCCost2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColVenCCost2", txtColCCost2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPressupost", txtColPressupost.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColPartida", txtColPartida.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefSuplertsCCost0", txtDefSuplertsCCost0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColSuplertsCCost0", txtColSuplertsCCost0.Text)
        End If
        ' VAT uses three slots, 0 to 2, each with a default account and columns for account, base,
        ' percentage and quota. These are followed by one column for the VAT key.
        If LaActual.OpcióIva Then
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte0", txtDefIvaCompte0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte0", txtColIvaCompte0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase0", txtColIvaBase0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc0", txtColIvaPerc0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota0", txtColIvaQuota0.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte1", txtDefIvaCompte1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte1", txtColIvaCompte1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase1", txtColIvaBase1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc1", txtColIvaPerc1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota1", txtColIvaQuota1.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "DefIvaCompte2", txtDefIvaCompte2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaCompte2", txtColIvaCompte2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaBase2", txtColIvaBase2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaPerc2", txtColIvaPerc2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaQuota2", txtColIvaQuota2.Text)
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "ColIvaClave", txtColIvaClave.Text)
            ' This flag uses "S" for true, not the "Y" used by the other options. IIf returns an
            ' Object, which CStr turns into the stored string.
            SaveSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & mPlantilla, "CheckIvaRec", CStr(IIf(chkRecEq.Checked, "S", "")))
        End If
    End Sub

    ''' <summary>
    ''' Fills the four template labels with the saved names. A slot never saved reads back through
    ''' the "" default, so its label becomes empty. The labels reflect only the value mEmesesRebudes
    ''' holds at the time of the call, so they stay stale after a mode change until this routine
    ''' runs again.
    ''' </summary>
    Private Sub zLlegirSettingsPlantilles()
        lblP1.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & "P1", "NomPlantilla", "")
        lblP2.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & "P2", "NomPlantilla", "")
        lblP3.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & "P3", "NomPlantilla", "")
        lblP4.Text = GetSetting(Application.ProductName, "ImportarExcelFactures\" & mEmesesRebudes & "P4", "NomPlantilla", "")
    End Sub

End Class
