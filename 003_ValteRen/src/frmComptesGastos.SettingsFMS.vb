' Restores, on this expense-accounts form, which accounts were last chosen in each of eighteen
' checked list boxes, reading every list from the application's settings store under the
' "ComptesGastos" section. Each box follows the same path: read one comma-separated key, trim its
' entries, tick the items that match in order and untick the rest. When a box ends up with any
' ticks, its matching multiple-filter button gets a highlighted image from resaltarImatge and is
' tagged "resaltada". The list boxes must already hold their items before this runs, because it
' only changes check states and never adds items.
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

#Region "Sub-rutines/Functions"

#Region "Config Settings"

    ''' <summary>
    ''' Runs the same read-match-highlight routine once per account group, in a fixed order, and
    ''' shares three working variables across all of them. SettingsComptesAjudes,
    ''' AjudesAssumpteArray and OptionsAjudesAssumpte carry the first group's name but hold each
    ''' later key's data in turn. Each block resets Contador before it loops, so one group's matches
    ''' never carry into the next. Adding a group means copying a whole block with its own key, list
    ''' box and button.
    ''' </summary>
    Private Function carregarSettingsFMS()
        ' GetSetting looks up the application name, section and key, and returns the supplied
        ' default when the key is absent, so a missing setting does not throw. The stored form
        ' expected here is the item texts joined by commas.
        Dim SettingsComptesAjudes As String = GetSetting(Application.ProductName, "ComptesGastos", "CompteAjudes", "")
        ' Split on a single comma keeps empty pieces, so "A,,B" gives three entries, and the blank
        ' middle one can match only an item whose text is blank.
        Dim AjudesAssumpteArray As String() = SettingsComptesAjudes.Split(",")
        ' Only the saved entries are trimmed. The list item text is compared untrimmed, so an item
        ' with its own leading or trailing spaces never matches. For example, " Cuota 1 " trims to
        ' "Cuota 1" and then matches that exact item text.
        Dim OptionsAjudesAssumpte As String() = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        ' Contador is a cursor into the saved entries, and it moves forward only when the entry
        ' under it is found. The saved list therefore has to be in the same order as the list box
        ' items for every entry to be restored.
        Dim Contador As Integer = 0
        ' The loop makes one pass over every item and sets each item's state explicitly, ticked or
        ' unticked. Any checks left from an earlier state are cleared, not kept.
        For y As Integer = 0 To chkListBoxComptesAjudes.Items.Count - 1
            ' The match is against the next unused saved entry only, and it is an exact,
            ' case-sensitive string comparison. Worked example: items A,B,C,D with saved "B, D"
            ' gives B and D ticked. With saved "D, B", D is ticked at the last item and B is never
            ' reached. The Length check stops the index from running past the saved list once
            ' every entry has been used.
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesAjudes.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesAjudes.SetItemChecked(y, True)
                ' Each entry is consumed by one item only, so a saved "B, B" ticks a second B only
                ' if the box holds two items with that text.
                Contador += 1
            Else
                ' Items that do not match, and every item after the saved list is used up, are
                ' unticked. If a saved entry names no item in the box, the cursor stays on it, and
                ' no later entry in that key can be restored.
                chkListBoxComptesAjudes.SetItemChecked(y, False)
            End If
        Next y
        ' "And" evaluates both sides, and the Tag test stops the image being highlighted again
        ' when this runs more than once, which would otherwise reprocess an already highlighted
        ' image. An unset Tag compares as different from "resaltada", so a fresh button counts as
        ' not highlighted. When nothing is ticked, this routine leaves the button image as it is.
        If chkListBoxComptesAjudes.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteAjudes.Tag <> "resaltada" Then
            ' resaltarImatge receives the button's current image and returns a new Bitmap, which
            ' replaces the image in the next step.
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAjudes.Image)
            btnFiltratgeMultipleCompteAjudes.Image = imatgeResaltada
            ' The tag marks the button as highlighted, and this marker is what the guard above
            ' reads on later calls.
            btnFiltratgeMultipleCompteAjudes.Tag = "resaltada"
        End If

        ' The key spells the name with an accented letter while the controls do not, so the key
        ' string must match, character for character, whatever stored the setting. Renaming the
        ' controls does not change where this value is read from.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacióImmobilitzatMaterial", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesAmortitzacioImmobilitzatMaterial.Items.Count - 1
            ' Same ordered cursor match as the first group. A saved entry that is out of order
            ' here leaves every later saved entry in this key unmatched.
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesAmortitzacioImmobilitzatMaterial.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesAmortitzacioImmobilitzatMaterial.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesAmortitzacioImmobilitzatMaterial.SetItemChecked(y, False)
            End If
        Next y
        ' The highlight applies to the amortisation group's own button. Each group's button is
        ' tracked by its own Tag, independent of the others.
        If chkListBoxComptesAmortitzacioImmobilitzatMaterial.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image)
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = imatgeResaltada
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Tag = "resaltada"
        End If

        ' The key is read into the shared variables, overwriting the previous group's data, which
        ' is no longer needed at this point.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesAltresTributs.Items.Count - 1
            ' Items are compared through ToString, so what must match the saved text is each
            ' item's displayed string, not any other value it holds.
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesAltresTributs.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesAltresTributs.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesAltresTributs.SetItemChecked(y, False)
            End If
        Next y
        ' The highlight is applied only on the first call that finds a tick in this box. Later
        ' calls skip it because of the tag.
        If chkListBoxComptesAltresTributs.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteAltresTributs.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAltresTributs.Image)
            btnFiltratgeMultipleCompteAltresTributs.Image = imatgeResaltada
            btnFiltratgeMultipleCompteAltresTributs.Tag = "resaltada"
        End If

        ' Same pattern for the supply group. A missing key falls back to the empty default, like
        ' every other key here.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesAprovisionament.Items.Count - 1
            ' The Length guard matters most when the box has more items than saved entries, which
            ' is the usual case.
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesAprovisionament.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesAprovisionament.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesAprovisionament.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesAprovisionament.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteAprovisionament.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAprovisionament.Image)
            btnFiltratgeMultipleCompteAprovisionament.Image = imatgeResaltada
            btnFiltratgeMultipleCompteAprovisionament.Tag = "resaltada"
        End If

        ' Note the singular "ArrendamentServeis" in this key, unlike the plural "Arrendaments" in
        ' the next two keys. Each key is used exactly as written.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentServeis", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesArrendamentServeis.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesArrendamentServeis.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesArrendamentServeis.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesArrendamentServeis.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesArrendamentServeis.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteArrendamentServeis.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentServeis.Image)
            btnFiltratgeMultipleCompteArrendamentServeis.Image = imatgeResaltada
            btnFiltratgeMultipleCompteArrendamentServeis.Tag = "resaltada"
        End If

        ' The key has an accented "à", while the list box name uses a lowercase "i" and the button
        ' name an uppercase "I". Only the key string ties this to stored data.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsEquips", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesArrendamentsiCanonsEquips.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesArrendamentsiCanonsEquips.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesArrendamentsiCanonsEquips.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesArrendamentsiCanonsEquips.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesArrendamentsiCanonsEquips.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image)
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = imatgeResaltada
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Tag = "resaltada"
        End If

        ' This group's key also carries the accented form. It is read the same way, and matching
        ' happens only against its own list box items.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsImmobles", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesArrendamentsICanonsImmobles.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesArrendamentsICanonsImmobles.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesArrendamentsICanonsImmobles.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesArrendamentsICanonsImmobles.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesArrendamentsICanonsImmobles.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image)
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = imatgeResaltada
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Tag = "resaltada"
        End If

        ' Goods and other services purchases follow the same ordered matching. A reordered list
        ' box would drop restored ticks after the first out-of-order entry.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesCompraBensIAltresServeis.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesCompraBensIAltresServeis.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesCompraBensIAltresServeis.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesCompraBensIAltresServeis.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesCompraBensIAltresServeis.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteCompraBensIAltresServeis.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image)
            btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = imatgeResaltada
            btnFiltratgeMultipleCompteCompraBensIAltresServeis.Tag = "resaltada"
        End If

        ' The key ends in an accented "ó" that the control names lack.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteInversió", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesInversio.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesInversio.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesInversio.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesInversio.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesInversio.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteInversio.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteInversio.Image)
            btnFiltratgeMultipleCompteInversio.Image = imatgeResaltada
            btnFiltratgeMultipleCompteInversio.Tag = "resaltada"
        End If

        ' Same read-match-highlight sequence for the insurance premium group. It uses its own key,
        ' so its saved list is independent of the previous ones.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesPrimaAssegurances.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesPrimaAssegurances.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesPrimaAssegurances.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesPrimaAssegurances.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesPrimaAssegurances.CheckedItems.Count > 0 And btnFiltratgeMultipleComptePrimaAssegurances.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleComptePrimaAssegurances.Image)
            btnFiltratgeMultipleComptePrimaAssegurances.Image = imatgeResaltada
            btnFiltratgeMultipleComptePrimaAssegurances.Tag = "resaltada"
        End If

        ' Same sequence for the advertising group.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesPublicitat.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesPublicitat.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesPublicitat.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesPublicitat.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesPublicitat.CheckedItems.Count > 0 And btnFiltratgeMultipleComptePublicitat.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleComptePublicitat.Image)
            btnFiltratgeMultipleComptePublicitat.Image = imatgeResaltada
            btnFiltratgeMultipleComptePublicitat.Tag = "resaltada"
        End If

        ' The key has an accented "ó" at the end, and the control names drop it.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservació", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesReparacionsIConservacio.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesReparacionsIConservacio.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesReparacionsIConservacio.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesReparacionsIConservacio.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesReparacionsIConservacio.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteReparacionsIConservacio.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteReparacionsIConservacio.Image)
            btnFiltratgeMultipleCompteReparacionsIConservacio.Image = imatgeResaltada
            btnFiltratgeMultipleCompteReparacionsIConservacio.Tag = "resaltada"
        End If

        ' Same sequence for the social security group. Its checked state and button highlight
        ' depend only on this key.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesSeguretatSocial.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesSeguretatSocial.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesSeguretatSocial.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesSeguretatSocial.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesSeguretatSocial.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteSeguretatSocial.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteSeguretatSocial.Image)
            btnFiltratgeMultipleCompteSeguretatSocial.Image = imatgeResaltada
            btnFiltratgeMultipleCompteSeguretatSocial.Tag = "resaltada"
        End If

        ' Same sequence for the independent professional services group.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesServeisProfessionalsIndependents.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesServeisProfessionalsIndependents.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesServeisProfessionalsIndependents.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesServeisProfessionalsIndependents.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesServeisProfessionalsIndependents.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image)
            btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = imatgeResaltada
            btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Tag = "resaltada"
        End If

        ' Same sequence for the wages and salaries group.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesSousISalaris.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesSousISalaris.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesSousISalaris.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesSousISalaris.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesSousISalaris.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteSousISalaris.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteSousISalaris.Image)
            btnFiltratgeMultipleCompteSousISalaris.Image = imatgeResaltada
            btnFiltratgeMultipleCompteSousISalaris.Tag = "resaltada"
        End If

        ' The key name is spelled "Suministres", and that spelling must be kept to find the saved
        ' value.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteSuministres", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesSuministres.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesSuministres.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesSuministres.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesSuministres.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesSuministres.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteSuministres.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteSuministres.Image)
            btnFiltratgeMultipleCompteSuministres.Image = imatgeResaltada
            btnFiltratgeMultipleCompteSuministres.Tag = "resaltada"
        End If

        ' Same sequence for the work-done-by-other-companies group.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesTreballsRealitzatsAltresEmpreses.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesTreballsRealitzatsAltresEmpreses.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesTreballsRealitzatsAltresEmpreses.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesTreballsRealitzatsAltresEmpreses.SetItemChecked(y, False)
            End If
        Next y
        If chkListBoxComptesTreballsRealitzatsAltresEmpreses.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image)
            btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = imatgeResaltada
            btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Tag = "resaltada"
        End If

        ' This is the last group read. After it, every one of the eighteen boxes has had each
        ' item's check state set from its own key.
        SettingsComptesAjudes = GetSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies", "")
        AjudesAssumpteArray = SettingsComptesAjudes.Split(",")
        OptionsAjudesAssumpte = AjudesAssumpteArray.Select(Function(c) c.Trim()).ToArray()
        Contador = 0
        For y As Integer = 0 To chkListBoxComptesViatgesIEstancies.Items.Count - 1
            If Contador < OptionsAjudesAssumpte.Length AndAlso chkListBoxComptesViatgesIEstancies.Items(y).ToString() = OptionsAjudesAssumpte(Contador) Then
                chkListBoxComptesViatgesIEstancies.SetItemChecked(y, True)
                Contador += 1
            Else
                chkListBoxComptesViatgesIEstancies.SetItemChecked(y, False)
            End If
        Next y
        ' As in the other groups, the highlight is only ever added here. A button already tagged
        ' "resaltada" keeps its image even if this box now has no ticks.
        If chkListBoxComptesViatgesIEstancies.CheckedItems.Count > 0 And btnFiltratgeMultipleCompteViatgesIEstancies.Tag <> "resaltada" Then
            Dim imatgeResaltada As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteViatgesIEstancies.Image)
            btnFiltratgeMultipleCompteViatgesIEstancies.Image = imatgeResaltada
            btnFiltratgeMultipleCompteViatgesIEstancies.Tag = "resaltada"
        End If

    End Function

#End Region


#End Region

End Class
