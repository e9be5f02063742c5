' Holds the click handlers for the save buttons of the expense-account filters, one per expense
' category, and all of them follow the same steps. Each handler first checks its checked list box
' for any checked item. If there is one, it joins the checked items into comma-separated text,
' shows that text in the category's textbox, stores it with SaveSetting under section
' ComptesGastos and a category-specific key, and highlights the matching multiple-filter button.
' If nothing is checked, the button image and textbox are reset instead. Every handler then hides
' its category panel, narrows the form by 130 and sets the shared field mAmpliat to False.
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save handler for the CompraBensIAltresServeis category. The other ten handlers below repeat
    ''' these steps with their own controls and setting key, so a change here usually has to be made
    ''' in all of them.
    ''' </summary>
    Private Sub btnGuardarCompraBensIAltresServeis_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteCompraBensIAltresServeis.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        ' Becomes True once any item is found checked, and decides whether the selection is saved
        ' or the controls are reset.
        Dim mCheckEn As Boolean = False

        ' Scans only up to the first checked item, since the code needs to know whether one
        ' exists, not which one it is. With an empty list the body never runs and mCheckEn stays
        ' False.
        For mI = 0 To Me.chkListBoxComptesCompraBensIAltresServeis.Items.Count - 1
            If Me.chkListBoxComptesCompraBensIAltresServeis.GetItemChecked(mI) Then
                mCheckEn = True
                ' The button's Tag serves as the highlighted-state flag: an empty Tag means the
                ' plain image is showing. Testing it stops resaltarImatge from being applied again
                ' to an already highlighted image when the user saves a second time.
                If Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Tag = "" Then
                    ' resaltarImatge takes the button's current image and returns a Bitmap, which
                    ' replaces that image on the button.
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image)
                    Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = bmapResaltada
                    ' Any non-empty Tag counts as highlighted, and the else branch below sets it
                    ' back to empty along with the plain image.
                    Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        ' mI is reused as the position counter within CheckedItems, so it must return to zero
        ' after the scan left it at the index of the first checked item.
        mI = 0
        If mCheckEn Then
            ' CheckedItems yields items in list order, so the saved text follows the list's order,
            ' not the order in which the user ticked them.
            For Each mElement In Me.chkListBoxComptesCompraBensIAltresServeis.CheckedItems

                ' Only the last checked item is added without a trailing separator. For example,
                ' with items 600, 610 and 620 checked, the text grows as "600, ", then "600, 610,
                ' ", then "600, 610, 620".
                If mI = Me.chkListBoxComptesCompraBensIAltresServeis.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtCompraBensIAltresServeis.Text = mLlista
            ' SaveSetting writes to the per-user Visual Basic program-settings area of the
            ' registry under the application's product name. All categories share section
            ' ComptesGastos, and each one uses its own key.
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis", Me.txtCompraBensIAltresServeis.Text)
        Else
            ' Nothing checked: the button goes back to the My.Resources.multilple image and the
            ' Tag flag is cleared, so the next selection highlights it again. No SaveSetting call
            ' happens on this branch, so the value already stored for this key stays as it was.
            Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteCompraBensIAltresServeis.Tag = ""
            ' The textbox is made editable and emptied.
            Me.txtCompraBensIAltresServeis.ReadOnly = False
            Me.txtCompraBensIAltresServeis.Text = ""
        End If

        ' The last three steps run on both branches: the panel is hidden, the form loses 130 in
        ' width and mAmpliat is cleared. The width change does not depend on mAmpliat, so each
        ' click assumes the form is currently widened with this panel open.
        Me.pnlCompteCompraBensIAltresServeis.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save steps for the Inversio category, using chkListBoxComptesInversio, txtInversio and
    ''' setting key CompteInversio.
    ''' </summary>
    Private Sub btnGuardarInversio_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteInversio.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesInversio.Items.Count - 1
            If Me.chkListBoxComptesInversio.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteInversio.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteInversio.Image)
                    Me.btnFiltratgeMultipleCompteInversio.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteInversio.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesInversio.CheckedItems

                If mI = Me.chkListBoxComptesInversio.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtInversio.Text = mLlista
            ' Reached only when at least one account is checked, so an empty selection never
            ' overwrites the stored CompteInversio value.
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteInversio", Me.txtInversio.Text)
        Else
            Me.btnFiltratgeMultipleCompteInversio.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteInversio.Tag = ""
            Me.txtInversio.ReadOnly = False
            Me.txtInversio.Text = ""
        End If

        Me.pnlCompteInversio.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' PrimaAssegurances version: reads chkListBoxComptesPrimaAssegurances and stores the joined
    ''' text under key ComptePrimaAssegurances.
    ''' </summary>
    Private Sub btnGuardarPrimaAssegurances_Click(sender As Object, e As EventArgs) Handles btnGuardarComptePrimaAssegurances.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesPrimaAssegurances.Items.Count - 1
            If Me.chkListBoxComptesPrimaAssegurances.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleComptePrimaAssegurances.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleComptePrimaAssegurances.Image)
                    Me.btnFiltratgeMultipleComptePrimaAssegurances.Image = bmapResaltada
                    Me.btnFiltratgeMultipleComptePrimaAssegurances.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesPrimaAssegurances.CheckedItems

                ' Comparing with CheckedItems.Count - 1 picks out the final checked item, so a
                ' single checked item produces just its own text, with no comma.
                If mI = Me.chkListBoxComptesPrimaAssegurances.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtPrimaAssegurances.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances", Me.txtPrimaAssegurances.Text)
        Else
            Me.btnFiltratgeMultipleComptePrimaAssegurances.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleComptePrimaAssegurances.Tag = ""
            Me.txtPrimaAssegurances.ReadOnly = False
            Me.txtPrimaAssegurances.Text = ""
        End If

        Me.pnlComptePrimaAssegurances.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' Publicitat version of the handler; its highlight flag is kept in the Tag of
    ''' btnFiltratgeMultipleComptePublicitat.
    ''' </summary>
    Private Sub btnGuardarPublicitat_Click(sender As Object, e As EventArgs) Handles btnGuardarComptePublicitat.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesPublicitat.Items.Count - 1
            If Me.chkListBoxComptesPublicitat.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleComptePublicitat.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleComptePublicitat.Image)
                    Me.btnFiltratgeMultipleComptePublicitat.Image = bmapResaltada
                    Me.btnFiltratgeMultipleComptePublicitat.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesPublicitat.CheckedItems

                If mI = Me.chkListBoxComptesPublicitat.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtPublicitat.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat", Me.txtPublicitat.Text)
        Else
            Me.btnFiltratgeMultipleComptePublicitat.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleComptePublicitat.Tag = ""
            Me.txtPublicitat.ReadOnly = False
            Me.txtPublicitat.Text = ""
        End If

        ' Hiding pnlComptePublicitat and subtracting 130 from the width happen whether or not
        ' anything was saved.
        Me.pnlComptePublicitat.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' ReparacionsIConservacio version, saving under key CompteReparacionsIConservacio.
    ''' </summary>
    Private Sub btnGuardarReparacionsIConservacio_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteReparacionsIConservacio.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesReparacionsIConservacio.Items.Count - 1
            If Me.chkListBoxComptesReparacionsIConservacio.GetItemChecked(mI) Then
                mCheckEn = True
                ' Highlighting is skipped when the Tag is already non-empty, so saving twice with
                ' items checked leaves the image unchanged.
                If Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Image)
                    Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesReparacionsIConservacio.CheckedItems

                If mI = Me.chkListBoxComptesReparacionsIConservacio.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtReparacionsIConservacio.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservacio", Me.txtReparacionsIConservacio.Text)
        Else
            Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteReparacionsIConservacio.Tag = ""
            Me.txtReparacionsIConservacio.ReadOnly = False
            Me.txtReparacionsIConservacio.Text = ""
        End If

        Me.pnlCompteReparacionsIConservacio.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' SeguretatSocial version, storing the selection under key CompteSeguretatSocial.
    ''' </summary>
    Private Sub btnGuardarSeguretatSocial_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteSeguretatSocial.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesSeguretatSocial.Items.Count - 1
            If Me.chkListBoxComptesSeguretatSocial.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteSeguretatSocial.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteSeguretatSocial.Image)
                    Me.btnFiltratgeMultipleCompteSeguretatSocial.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteSeguretatSocial.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesSeguretatSocial.CheckedItems

                If mI = Me.chkListBoxComptesSeguretatSocial.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtSeguretatSocial.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial", Me.txtSeguretatSocial.Text)
        Else
            ' Unchecking every item restores the plain button image and leaves txtSeguretatSocial
            ' editable and blank.
            Me.btnFiltratgeMultipleCompteSeguretatSocial.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteSeguretatSocial.Tag = ""
            Me.txtSeguretatSocial.ReadOnly = False
            Me.txtSeguretatSocial.Text = ""
        End If

        Me.pnlCompteSeguretatSocial.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' ServeisProfessionalsIndependents version, saving under key
    ''' CompteServeisProfessionalsIndependents.
    ''' </summary>
    Private Sub btnGuardarServeisProfessionalsIndependents_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteServeisProfessionalsIndependents.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesServeisProfessionalsIndependents.Items.Count - 1
            If Me.chkListBoxComptesServeisProfessionalsIndependents.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image)
                    Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        ' The scan loop exited with mI at the first checked index, so it has to be zeroed before
        ' it counts positions in CheckedItems.
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesServeisProfessionalsIndependents.CheckedItems

                If mI = Me.chkListBoxComptesServeisProfessionalsIndependents.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtServeisProfessionalsIndependents.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents", Me.txtServeisProfessionalsIndependents.Text)
        Else
            Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Tag = ""
            Me.txtServeisProfessionalsIndependents.ReadOnly = False
            Me.txtServeisProfessionalsIndependents.Text = ""
        End If

        Me.pnlCompteServeisProfessionalsIndependents.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' SousISalaris version, writing key CompteSousISalaris.
    ''' </summary>
    Private Sub btnGuardarSousISalaris_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteSousISalaris.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesSousISalaris.Items.Count - 1
            If Me.chkListBoxComptesSousISalaris.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteSousISalaris.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteSousISalaris.Image)
                    Me.btnFiltratgeMultipleCompteSousISalaris.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteSousISalaris.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesSousISalaris.CheckedItems

                If mI = Me.chkListBoxComptesSousISalaris.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtSousISalaris.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris", Me.txtSousISalaris.Text)
        Else
            Me.btnFiltratgeMultipleCompteSousISalaris.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteSousISalaris.Tag = ""
            Me.txtSousISalaris.ReadOnly = False
            Me.txtSousISalaris.Text = ""
        End If

        Me.pnlCompteSousISalaris.Visible = False
        Me.Width = Me.Width - 130
        ' mAmpliat is a form-level field that every handler here sets to False as its last step.
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' Suministres version, writing key CompteSuministres.
    ''' </summary>
    Private Sub btnGuardarSuministres_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteSuministres.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesSuministres.Items.Count - 1
            If Me.chkListBoxComptesSuministres.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteSuministres.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteSuministres.Image)
                    Me.btnFiltratgeMultipleCompteSuministres.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteSuministres.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesSuministres.CheckedItems

                If mI = Me.chkListBoxComptesSuministres.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            ' txtSuministres is set first, and its Text is what the next line stores, so the
            ' displayed and saved values are identical.
            Me.txtSuministres.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSuministres", Me.txtSuministres.Text)
        Else
            Me.btnFiltratgeMultipleCompteSuministres.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteSuministres.Tag = ""
            Me.txtSuministres.ReadOnly = False
            Me.txtSuministres.Text = ""
        End If

        Me.pnlCompteSuministres.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' TreballsRealitzatsAltresEmpreses version, writing key
    ''' CompteTreballsRealitzatsAltresEmpreses.
    ''' </summary>
    Private Sub btnGuardarTreballsRealitzatsAltresEmpreses_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteTreballsRealitzatsAltresEmpreses.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.Items.Count - 1
            If Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image)
                    Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.CheckedItems

                If mI = Me.chkListBoxComptesTreballsRealitzatsAltresEmpreses.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtTreballsRealitzatsAltresEmpreses.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses", Me.txtTreballsRealitzatsAltresEmpreses.Text)
        Else
            Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Tag = ""
            Me.txtTreballsRealitzatsAltresEmpreses.ReadOnly = False
            Me.txtTreballsRealitzatsAltresEmpreses.Text = ""
        End If

        Me.pnlCompteTreballsRealitzatsAltresEmpreses.Visible = False
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' ViatgesIEstancies version, writing key CompteViatgesIEstancies; it is the last of the eleven
    ''' category handlers.
    ''' </summary>
    Private Sub btnGuardarViatgesIEstancies_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteViatgesIEstancies.Click

        Dim mLlista As String = ""
        Dim mI As Integer
        Dim mCheckEn As Boolean = False

        For mI = 0 To Me.chkListBoxComptesViatgesIEstancies.Items.Count - 1
            If Me.chkListBoxComptesViatgesIEstancies.GetItemChecked(mI) Then
                mCheckEn = True
                If Me.btnFiltratgeMultipleCompteViatgesIEstancies.Tag = "" Then
                    Dim bmapResaltada As Drawing.Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteViatgesIEstancies.Image)
                    Me.btnFiltratgeMultipleCompteViatgesIEstancies.Image = bmapResaltada
                    Me.btnFiltratgeMultipleCompteViatgesIEstancies.Tag = "resaltada"
                End If
                Exit For
            End If
        Next
        mI = 0
        If mCheckEn Then
            For Each mElement In Me.chkListBoxComptesViatgesIEstancies.CheckedItems

                If mI = Me.chkListBoxComptesViatgesIEstancies.CheckedItems.Count - 1 Then
                    mLlista += mElement
                Else
                    mLlista += mElement & ", "
                End If

                mI += 1
            Next

            Me.txtViatgesIEstancies.Text = mLlista
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies", Me.txtViatgesIEstancies.Text)
        Else
            Me.btnFiltratgeMultipleCompteViatgesIEstancies.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteViatgesIEstancies.Tag = ""
            Me.txtViatgesIEstancies.ReadOnly = False
            Me.txtViatgesIEstancies.Text = ""
        End If

        Me.pnlCompteViatgesIEstancies.Visible = False
        ' As in every handler, the form shrinks by 130 here, so its width stays consistent only if
        ' each widening is matched by exactly one save click.
        Me.Width = Me.Width - 130
        Me.mAmpliat = False

    End Sub

End Class
