' Fills eighteen checked list boxes with the account codes read from the Comptes table, hides
' every account panel except a named one, and sets each multiple-filter button's image according
' to whether its list has any checked item. zOmplirFms reads the codes over OleDb, reduces them to
' a sorted list of distinct non-empty values, loads that list into the first box and copies it
' into the other seventeen. It then calls zComprovarChecks, so the button images are refreshed
' right after the lists are rebuilt. zAmagarFms does not depend on the other two and only compares
' each panel's Name with the string it receives.
Imports System.Data.OleDb

Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Syncs each of the eighteen filter buttons with its own checked list box. Every block follows
    ''' the same pattern: search for the first checked item, then either pass the button's current
    ''' image to resaltarImatge or restore My.Resources.multilple. Any new account category needs
    ''' its own block here, and also entries in zOmplirFms and zAmagarFms.
    ''' </summary>
    Private Sub zComprovarChecks()
        Dim I As Integer = 0
        Dim trobat As Boolean = False
        ' Stops at the first checked index, since one checked item is enough. An empty list gives
        ' a range of 0 To -1, so the body never runs and trobat stays False.
        For I = 0 To chkListBoxComptesAjudes.Items.Count - 1
            If chkListBoxComptesAjudes.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            ' The input is whatever image the button shows at this moment. If this method runs
            ' twice while items are checked, the second call receives the image returned by the
            ' first call, not the resource.
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteAjudes.Image)
            btnFiltratgeMultipleCompteAjudes.Image = newBitmap
        Else
            ' Restoring the resource image is what clears the marked state once the last item is
            ' unchecked.
            btnFiltratgeMultipleCompteAjudes.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesAltresTributs.Items.Count - 1
            If chkListBoxComptesAltresTributs.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteAltresTributs.Image)
            btnFiltratgeMultipleCompteAltresTributs.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteAltresTributs.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesAmortitzacioImmobilitzatMaterial.Items.Count - 1
            If chkListBoxComptesAmortitzacioImmobilitzatMaterial.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image)
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesAprovisionament.Items.Count - 1
            If chkListBoxComptesAprovisionament.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteAprovisionament.Image)
            btnFiltratgeMultipleCompteAprovisionament.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteAprovisionament.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesArrendamentServeis.Items.Count - 1
            If chkListBoxComptesArrendamentServeis.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentServeis.Image)
            btnFiltratgeMultipleCompteArrendamentServeis.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteArrendamentServeis.Image = My.Resources.multilple
        End If

        ' The list box name uses a lowercase "i" in "Arrendamentsi" while the button uses
        ' "ArrendamentsI". Both names appear exactly like this in zOmplirFms, so they must be kept
        ' as written.
        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesArrendamentsiCanonsEquips.Items.Count - 1
            If chkListBoxComptesArrendamentsiCanonsEquips.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image)
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesArrendamentsICanonsImmobles.Items.Count - 1
            If chkListBoxComptesArrendamentsICanonsImmobles.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image)
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesCompraBensIAltresServeis.Items.Count - 1
            If chkListBoxComptesCompraBensIAltresServeis.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image)
            btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesInversio.Items.Count - 1
            If chkListBoxComptesInversio.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteInversio.Image)
            btnFiltratgeMultipleCompteInversio.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteInversio.Image = My.Resources.multilple
        End If

        ' Every remaining block follows the same pattern; each one reads only its own list box and
        ' writes only its own button.
        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesPrimaAssegurances.Items.Count - 1
            If chkListBoxComptesPrimaAssegurances.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleComptePrimaAssegurances.Image)
            btnFiltratgeMultipleComptePrimaAssegurances.Image = newBitmap
        Else
            btnFiltratgeMultipleComptePrimaAssegurances.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesPublicitat.Items.Count - 1
            If chkListBoxComptesPublicitat.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleComptePublicitat.Image)
            btnFiltratgeMultipleComptePublicitat.Image = newBitmap
        Else
            btnFiltratgeMultipleComptePublicitat.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesReparacionsIConservacio.Items.Count - 1
            If chkListBoxComptesReparacionsIConservacio.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteReparacionsIConservacio.Image)
            btnFiltratgeMultipleCompteReparacionsIConservacio.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteReparacionsIConservacio.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesSeguretatSocial.Items.Count - 1
            If chkListBoxComptesSeguretatSocial.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteSeguretatSocial.Image)
            btnFiltratgeMultipleCompteSeguretatSocial.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteSeguretatSocial.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesServeisProfessionalsIndependents.Items.Count - 1
            If chkListBoxComptesServeisProfessionalsIndependents.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image)
            btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesSousISalaris.Items.Count - 1
            If chkListBoxComptesSousISalaris.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteSousISalaris.Image)
            btnFiltratgeMultipleCompteSousISalaris.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteSousISalaris.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesSuministres.Items.Count - 1
            If chkListBoxComptesSuministres.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteSuministres.Image)
            btnFiltratgeMultipleCompteSuministres.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteSuministres.Image = My.Resources.multilple
        End If

        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesTreballsRealitzatsAltresEmpreses.Items.Count - 1
            If chkListBoxComptesTreballsRealitzatsAltresEmpreses.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image)
            btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = My.Resources.multilple
        End If

        ' The last block handles the eighteenth list box, the same one that comes last in the
        ' array in zOmplirFms.
        I = 0
        trobat = False
        For I = 0 To chkListBoxComptesViatgesIEstancies.Items.Count - 1
            If chkListBoxComptesViatgesIEstancies.GetItemChecked(I) Then
                trobat = True
                Exit For
            End If
        Next
        If trobat Then
            Dim newBitmap = resaltarImatge(btnFiltratgeMultipleCompteViatgesIEstancies.Image)
            btnFiltratgeMultipleCompteViatgesIEstancies.Image = newBitmap
        Else
            btnFiltratgeMultipleCompteViatgesIEstancies.Image = My.Resources.multilple
        End If

    End Sub

    ''' <summary>
    ''' Hides each of the eighteen panels whose Name differs from panelName, and never sets Visible
    ''' to True. For example, "pnlCompteAjudes" hides the other seventeen and leaves pnlCompteAjudes
    ''' as it was. A name that matches no panel hides all eighteen. Nothing is assigned as a return
    ''' value, so callers get Nothing.
    ''' </summary>
    Private Function zAmagarFms(panelName As String)
        ' The match uses the control's Name property, not the field that refers to it. Renaming a
        ' panel in the designer therefore changes which string the callers must pass.
        If pnlCompteAltresTributs.Name <> panelName Then pnlCompteAltresTributs.Visible = False
        If pnlCompteAjudes.Name <> panelName Then pnlCompteAjudes.Visible = False
        If pnlCompteAmortitzacioImmobilitzatMaterial.Name <> panelName Then pnlCompteAmortitzacioImmobilitzatMaterial.Visible = False
        If pnlCompteAprovisionament.Name <> panelName Then pnlCompteAprovisionament.Visible = False
        If pnlCompteArrendamentsICanonsEquips.Name <> panelName Then pnlCompteArrendamentsICanonsEquips.Visible = False
        If pnlCompteArrendamentsICanonsImmobles.Name <> panelName Then pnlCompteArrendamentsICanonsImmobles.Visible = False
        If pnlCompteCompraBensIAltresServeis.Name <> panelName Then pnlCompteCompraBensIAltresServeis.Visible = False
        If pnlCompteArrendamentServeis.Name <> panelName Then pnlCompteArrendamentServeis.Visible = False
        If pnlCompteSeguretatSocial.Name <> panelName Then pnlCompteSeguretatSocial.Visible = False
        If pnlCompteSousISalaris.Name <> panelName Then pnlCompteSousISalaris.Visible = False
        If pnlCompteInversio.Name <> panelName Then pnlCompteInversio.Visible = False
        If pnlComptePrimaAssegurances.Name <> panelName Then pnlComptePrimaAssegurances.Visible = False
        If pnlComptePublicitat.Name <> panelName Then pnlComptePublicitat.Visible = False
        If pnlCompteReparacionsIConservacio.Name <> panelName Then pnlCompteReparacionsIConservacio.Visible = False
        If pnlCompteServeisProfessionalsIndependents.Name <> panelName Then pnlCompteServeisProfessionalsIndependents.Visible = False
        If pnlCompteSuministres.Name <> panelName Then pnlCompteSuministres.Visible = False
        If pnlCompteTreballsRealitzatsAltresEmpreses.Name <> panelName Then pnlCompteTreballsRealitzatsAltresEmpreses.Visible = False
        ' The panels are checked in a different order from the list boxes, but each is visited
        ' once, so the order has no effect on the result.
        If pnlCompteViatgesIEstancies.Name <> panelName Then pnlCompteViatgesIEstancies.Visible = False
    End Function

    ''' <summary>
    ''' Rebuilds all eighteen account lists from the database and then refreshes the button images.
    ''' Clearing the lists drops any checks the user had made. As a result, the closing call to
    ''' zComprovarChecks finds nothing checked and resets every button to My.Resources.multilple.
    ''' </summary>
    Private Sub zOmplirFms()
        Dim dataTableCodiCompte As New DataTable()
        ' The connection is disposed when the Using block ends. Everything after it works only on
        ' the DataTable filled in memory.
        Using connexioAccess As New OleDbConnection(LaActual.CadenaConnexió)
            connexioAccess.Open()
            ' Only the code column is read. Codes that repeat across rows are reduced to one value
            ' below.
            Dim sqlQueryCodiCompte As String = "SELECT ComCodi FROM Comptes"
            Using dataAdapterCodiCompte As New OleDbDataAdapter(sqlQueryCodiCompte, connexioAccess)
                dataAdapterCodiCompte.Fill(dataTableCodiCompte)
            End Using
        End Using
        ' Field(Of String) turns DBNull into Nothing, and IsNullOrEmpty then drops both null and
        ' empty codes. Distinct uses the default string comparison, so codes that differ only in
        ' letter case both stay. If ComCodi held a non-text type, Field(Of String) would throw.
        ' Example: rows "600", DBNull, "572", "600" give "600", "572".
        Dim query = From row In dataTableCodiCompte.AsEnumerable() Select codi = row.Field(Of String)("ComCodi") Where Not String.IsNullOrEmpty(codi) Distinct

        ' Continuing the example, sorting yields "572", "600", and every list box shows this
        ' order. The order follows the default culture-aware string comparison, which is not
        ' numeric order. For example, "1000" comes before "600".
        Dim distinctValues As List(Of String) = query.OrderBy(Function(x) x).ToList()
        ' The position in this array decides which box is loaded directly from the database,
        ' namely index 0. The other boxes only ever receive a copy of that box's items.
        Dim arrayChkListBoxComptes() As CheckedListBox = New CheckedListBox() {chkListBoxComptesAjudes, chkListBoxComptesAltresTributs, chkListBoxComptesAmortitzacioImmobilitzatMaterial, chkListBoxComptesAprovisionament, chkListBoxComptesArrendamentServeis, chkListBoxComptesArrendamentsiCanonsEquips, chkListBoxComptesArrendamentsICanonsImmobles, chkListBoxComptesCompraBensIAltresServeis, chkListBoxComptesInversio, chkListBoxComptesPrimaAssegurances, chkListBoxComptesPublicitat, chkListBoxComptesReparacionsIConservacio, chkListBoxComptesSeguretatSocial, chkListBoxComptesServeisProfessionalsIndependents, chkListBoxComptesSousISalaris, chkListBoxComptesSuministres, chkListBoxComptesTreballsRealitzatsAltresEmpreses, chkListBoxComptesViatgesIEstancies}


        ' The first box is filled one item at a time from the sorted list. With no codes, it ends
        ' up empty, and so do all the other boxes.
        With arrayChkListBoxComptes(0)
            .Items.Clear()
            For Each codiCompte As String In distinctValues
                .Items.Add(codiCompte)
            Next
        End With

        ' The loop starts at 1 because index 0 is the source being copied. Clearing the target
        ' first keeps repeated calls from adding the same codes twice.
        For I = 1 To arrayChkListBoxComptes.Length - 1
            arrayChkListBoxComptes(I).Items.Clear()
            ' AddRange copies the item objects of box 0, not their checked state. Every box
            ' therefore holds the same codes in the same order, all unchecked.
            arrayChkListBoxComptes(I).Items.AddRange(arrayChkListBoxComptes(0).Items)
        Next
        ' Runs last, so the button images match the lists as they are after the rebuild.
        zComprovarChecks()
    End Sub

End Class
