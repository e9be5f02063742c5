' Drives a set of pop-out panels on the expense-accounts form, one for each expense category, and
' each panel holds a checked list of accounts. A filter button toggles its own panel. The first
' panel opened widens the form by 130 pixels, pressing another category's button swaps panels
' without resizing, and pressing the open panel's button again shrinks the form and hides the
' panel. The filter and save handlers share two values: mAmpliat records whether the form is
' currently widened, and mAnteriorPanel holds the name of the last panel shown. A save button
' joins the checked accounts into comma-separated text, puts it in the category's text box, stores
' it with SaveSetting and highlights the filter button, or resets the category when nothing is
' checked. Because a save always shrinks the form by 130, it has to follow the matching filter
' click that widened it.
Imports System.Data.OleDb
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pressed while the form is narrow, this widens it and shows the panel. Pressed while the form
    ''' is wide, it either swaps this panel in or, when this panel is the stored one, collapses the
    ''' form and returns early.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteArrendamentsICanonsEquips_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            ' Execution falls through to show this panel only when another panel's name is stored.
            ' A stored name equal to this panel's, or no stored name, takes the Else branch and
            ' closes. Example at width 800: the first press gives 930 and shows the panel,
            ' pressing another category's button keeps 930 and shows that panel, and pressing this
            ' button while its panel is the stored one returns the form to 800.
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteArrendamentsICanonsEquips.Name Then
            Else

                ' Subtracting the same 130 added on opening brings the form back to its earlier
                ' width only if every widening is paired with exactly one shrink.
                Me.Width = Me.Width - 130

                pnlCompteArrendamentsICanonsEquips.Visible = False

                mAmpliat = False

                ' Exit Sub skips the code that records the panel name, so mAnteriorPanel still
                ' holds this panel's name after the panel closes.
                Exit Sub
            End If
        End If

        pnlCompteArrendamentsICanonsEquips.Visible = True
        ' The name is stored before zAmagarFms runs, so the next press of any filter button
        ' compares against this panel. zAmagarFms receives the name of the panel that was just
        ' made visible.
        mAnteriorPanel = pnlCompteArrendamentsICanonsEquips.Name

        zAmagarFms(mAnteriorPanel)

        ' The connection is built from LaActual.CadenaConnexió. If Open throws, the handler stops
        ' with the panel already visible and the width and mAmpliat already changed.
        Dim conn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)

        conn.Open()

        Dim dtComptesGastos As DataTable
        Dim daComptesGastos As OleDbDataAdapter

        ' The connection is closed again before the handler returns, so it is not left open past
        ' this click.
        conn.Close()

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Same open, swap or close toggle as the other filter buttons, applied to
    ''' pnlCompteSuministres.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteSuministres_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteSuministres.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            ' With mAmpliat True and mAnteriorPanel Nothing, the IsNothing side is False, so the
            ' Else branch runs and closes this panel instead of showing it.
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteSuministres.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteSuministres.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        ' Showing the panel, recording its name and then calling zAmagarFms must happen in this
        ' order, so the stored name is the one passed on.
        pnlCompteSuministres.Visible = True
        mAnteriorPanel = pnlCompteSuministres.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlComptePrimaAssegurances, growing or shrinking the form by 130 pixels and keeping
    ''' mAmpliat in step.
    ''' </summary>
    Private Sub btnFiltratgeMultipleComptePrimaAssegurances_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleComptePrimaAssegurances.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlComptePrimaAssegurances.Name Then
            Else

                ' Runs only when this panel is the stored one or nothing is stored. It reverses
                ' the earlier widening and clears mAmpliat so the next press widens again.
                Me.Width = Me.Width - 130

                pnlComptePrimaAssegurances.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlComptePrimaAssegurances.Visible = True
        mAnteriorPanel = pnlComptePrimaAssegurances.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteCompraBensIAltresServeis. When another category's panel is open, the width
    ''' stays as it is and only the visible panel and the stored name change.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteCompraBensIAltresServeis_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteCompraBensIAltresServeis.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteCompraBensIAltresServeis.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteCompraBensIAltresServeis.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        ' Reached both on a first opening and on a swap from another panel. In both cases mAmpliat
        ' is True by this point.
        pnlCompteCompraBensIAltresServeis.Visible = True
        mAnteriorPanel = pnlCompteCompraBensIAltresServeis.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteAprovisionament by the same rules as the other filter buttons, sharing
    ''' mAmpliat and mAnteriorPanel with them.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteAprovisionament_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteAprovisionament.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteAprovisionament.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteAprovisionament.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        ' The stored name set here is what btnGuardarCompteAprovisionament_Click leaves in place
        ' when it closes the panel, so a later press of this button reopens it.
        pnlCompteAprovisionament.Visible = True
        mAnteriorPanel = pnlCompteAprovisionament.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlComptePublicitat. A second press while it is the stored panel shrinks the form by
    ''' 130 and hides it.
    ''' </summary>
    Private Sub btnFiltratgeMultipleComptePublicitat_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleComptePublicitat.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlComptePublicitat.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlComptePublicitat.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlComptePublicitat.Visible = True
        mAnteriorPanel = pnlComptePublicitat.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteTreballsRealitzatsAltresEmpreses within the shared 130-pixel widened area.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteTreballsRealitzatsAltresEmpreses.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteTreballsRealitzatsAltresEmpreses.Name Then
            Else

                ' Closing restores the width from before the first opening, for example 930 back
                ' to 800.
                Me.Width = Me.Width - 130

                pnlCompteTreballsRealitzatsAltresEmpreses.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteTreballsRealitzatsAltresEmpreses.Visible = True
        mAnteriorPanel = pnlCompteTreballsRealitzatsAltresEmpreses.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteAmortitzacioImmobilitzatMaterial. Its save button later hides the same
    ''' panel and shrinks the form without going through this handler.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteAmortitzacioImmobilitzatMaterial.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteAmortitzacioImmobilitzatMaterial.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        ' The panel is made visible before zAmagarFms runs, so that call happens with this panel
        ' already shown.
        pnlCompteAmortitzacioImmobilitzatMaterial.Visible = True
        mAnteriorPanel = pnlCompteAmortitzacioImmobilitzatMaterial.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteServeisProfessionalsIndependents, swapping without a resize when another
    ''' panel is open.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteServeisProfessionalsIndependents_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteServeisProfessionalsIndependents.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteServeisProfessionalsIndependents.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteServeisProfessionalsIndependents.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteServeisProfessionalsIndependents.Visible = True
        mAnteriorPanel = pnlCompteServeisProfessionalsIndependents.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteAltresTributs. mAmpliat decides whether the form grows, and mAnteriorPanel
    ''' decides whether a press swaps or closes.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteAltresTributs_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteAltresTributs.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteAltresTributs.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteAltresTributs.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteAltresTributs.Visible = True
        mAnteriorPanel = pnlCompteAltresTributs.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteReparacionsIConservacio using the same stored-name comparison as the other
    ''' category buttons.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteReparacionsIConservacio_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteReparacionsIConservacio.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteReparacionsIConservacio.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteReparacionsIConservacio.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteReparacionsIConservacio.Visible = True
        mAnteriorPanel = pnlCompteReparacionsIConservacio.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteAjudes. Its save handler, btnGuardarCompteAjudes_Click, closes the panel
    ''' and undoes the widening.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteAjudes_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteAjudes.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteAjudes.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteAjudes.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteAjudes.Visible = True
        mAnteriorPanel = pnlCompteAjudes.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteViatgesIEstancies, keeping the width unchanged when switching from another
    ''' open category panel.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteViatgesIEstancies_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteViatgesIEstancies.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteViatgesIEstancies.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteViatgesIEstancies.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteViatgesIEstancies.Visible = True
        mAnteriorPanel = pnlCompteViatgesIEstancies.Name

        zAmagarFms(mAnteriorPanel)

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Toggles pnlCompteInversio, then opens and closes a connection from LaActual.CadenaConnexió
    ''' the same way the equipment-lease handler does.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteInversio_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteInversio.Click

        If mAmpliat = False Then

            Me.Width = Me.Width + 130

            mAmpliat = True
        Else
            If Not IsNothing(mAnteriorPanel) And Not mAnteriorPanel = pnlCompteInversio.Name Then
            Else

                Me.Width = Me.Width - 130

                pnlCompteInversio.Visible = False

                mAmpliat = False

                Exit Sub
            End If
        End If

        pnlCompteInversio.Visible = True
        mAnteriorPanel = pnlCompteInversio.Name

        zAmagarFms(mAnteriorPanel)

        ' An exception from Open here stops the handler after the panel swap, leaving the form
        ' widened and mAnteriorPanel set to this panel.
        Dim conn As New OleDb.OleDbConnection(LaActual.CadenaConnexió)

        conn.Open()

        Dim dtComptesgastos As DataTable
        Dim daComptesgastos As OleDbDataAdapter

        conn.Close()

        Dim mNumLinies As Integer = 0

        Dim mComptesGastosCount As Integer
        Dim mBoolean As Boolean = False

    End Sub

    ''' <summary>
    ''' Turns the checked accounts in the aid-account list into the text of txtAjudes and a stored
    ''' setting, or resets the category when nothing is checked. In both cases it then closes the
    ''' panel.
    ''' </summary>
    Private Sub btnGuardarCompteAjudes_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteAjudes.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        ' This first loop only asks whether any item is checked and stops at the first one found.
        ' An empty list leaves mItemChecked False.
        For I = 0 To chkListBoxComptesAjudes.Items.Count - 1
            If chkListBoxComptesAjudes.GetItemChecked(I) = True Then
                mItemChecked = True
                ' The Tag value "resaltada" marks the button as already highlighted. This stops
                ' repeated saves from passing an already highlighted image back into
                ' resaltarImatge.
                If btnFiltratgeMultipleCompteAjudes.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAjudes.Image)
                    btnFiltratgeMultipleCompteAjudes.Image = mBitMap
                    btnFiltratgeMultipleCompteAjudes.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            For Each oItem As Object In chkListBoxComptesAjudes.CheckedItems
                ' A separator follows every item except the last. Checking "A", "B" and "C" gives
                ' "A, B, C", and a single checked item gives just its own text.
                If I = chkListBoxComptesAjudes.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtAjudes.Text = mComptesGastosCadena

            ' The text is stored under the application's product name, in section "ComptesGastos"
            ' with key "CompteAjudes". Each category has its own key, so their saved lists stay
            ' apart.
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAjudes", txtAjudes.Text)
        Else
            ' With nothing checked, the button gets back the default resource image and an empty
            ' Tag, so the next save with checked items highlights it again. The text box becomes
            ' editable and empty, and the value saved earlier with SaveSetting is not changed
            ' here.
            btnFiltratgeMultipleCompteAjudes.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteAjudes.Tag = ""
            txtAjudes.ReadOnly = False
            txtAjudes.Text = ""
        End If

        pnlCompteAjudes.Visible = False

        ' This takes away the 130 pixels the filter button added and clears mAmpliat.
        ' mAnteriorPanel keeps this panel's name, so the next press of any filter button widens
        ' the form again.
        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save procedure for the other-taxes accounts, writing to txtAltresTributs and to the key
    ''' "CompteAltresTributs".
    ''' </summary>
    Private Sub btnGuardarCompteAltresTributs_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteAltresTributs.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        For I = 0 To chkListBoxComptesAltresTributs.Items.Count - 1
            If chkListBoxComptesAltresTributs.GetItemChecked(I) = True Then
                mItemChecked = True
                ' The highlight is applied only while the Tag is empty, so the button image is
                ' processed at most once until a save with nothing checked resets it.
                If btnFiltratgeMultipleCompteAltresTributs.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAltresTributs.Image)
                    btnFiltratgeMultipleCompteAltresTributs.Image = mBitMap
                    btnFiltratgeMultipleCompteAltresTributs.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            ' Items are joined in CheckedItems order, which follows their order in the list and
            ' not the order in which they were ticked.
            For Each oItem As Object In chkListBoxComptesAltresTributs.CheckedItems
                If I = chkListBoxComptesAltresTributs.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtAltresTributs.Text = mComptesGastosCadena

            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs", txtAltresTributs.Text)
        Else
            btnFiltratgeMultipleCompteAltresTributs.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteAltresTributs.Tag = ""
            txtAltresTributs.ReadOnly = False
            txtAltresTributs.Text = ""
        End If

        pnlCompteAltresTributs.Visible = False

        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save procedure for the depreciation accounts, stored under the key
    ''' "CompteAmortitzacioImmobilitzatMaterial".
    ''' </summary>
    Private Sub btnGuardarCompteAmortitzacioImmobilitzatMaterial_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteAmortitzacioImmobilitzatMaterial.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        For I = 0 To chkListBoxComptesAmortitzacioImmobilitzatMaterial.Items.Count - 1
            If chkListBoxComptesAmortitzacioImmobilitzatMaterial.GetItemChecked(I) = True Then
                mItemChecked = True
                If btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image)
                    btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = mBitMap
                    btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            For Each oItem As Object In chkListBoxComptesAmortitzacioImmobilitzatMaterial.CheckedItems
                If I = chkListBoxComptesAmortitzacioImmobilitzatMaterial.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtAmortitzacioImmobilitzatMaterial.Text = mComptesGastosCadena

            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacioImmobilitzatMaterial", txtAmortitzacioImmobilitzatMaterial.Text)
        Else
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteAmortitzacioImmobilitzatMaterial.Tag = ""
            txtAmortitzacioImmobilitzatMaterial.ReadOnly = False
            txtAmortitzacioImmobilitzatMaterial.Text = ""
        End If

        ' The panel is hidden whether or not anything was saved, and the width drops by 130 either
        ' way.
        pnlCompteAmortitzacioImmobilitzatMaterial.Visible = False

        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save procedure for the supply accounts, writing to txtAprovisionament and to the key
    ''' "CompteAprovisionament".
    ''' </summary>
    Private Sub btnGuardarCompteAprovisionament_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteAprovisionament.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        For I = 0 To chkListBoxComptesAprovisionament.Items.Count - 1
            If chkListBoxComptesAprovisionament.GetItemChecked(I) = True Then
                mItemChecked = True
                If btnFiltratgeMultipleCompteAprovisionament.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteAprovisionament.Image)
                    btnFiltratgeMultipleCompteAprovisionament.Image = mBitMap
                    btnFiltratgeMultipleCompteAprovisionament.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            For Each oItem As Object In chkListBoxComptesAprovisionament.CheckedItems
                If I = chkListBoxComptesAprovisionament.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtAprovisionament.Text = mComptesGastosCadena

            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament", txtAprovisionament.Text)
        Else
            btnFiltratgeMultipleCompteAprovisionament.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteAprovisionament.Tag = ""
            txtAprovisionament.ReadOnly = False
            txtAprovisionament.Text = ""
        End If

        ' Hiding here does not clear mAnteriorPanel, so the filter handler still sees
        ' pnlCompteAprovisionament as the last panel shown.
        pnlCompteAprovisionament.Visible = False

        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save procedure for the equipment-lease accounts. The checked-list control's name has a
    ''' lowercase "i", which differs from the button and panel names.
    ''' </summary>
    Private Sub btnGuardarArrendamentsICanonsEquips_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteArrendamentsICanonsEquips.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        For I = 0 To chkListBoxComptesArrendamentsiCanonsEquips.Items.Count - 1
            If chkListBoxComptesArrendamentsiCanonsEquips.GetItemChecked(I) = True Then
                mItemChecked = True
                If btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image)
                    btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = mBitMap
                    btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            For Each oItem As Object In chkListBoxComptesArrendamentsiCanonsEquips.CheckedItems
                If I = chkListBoxComptesArrendamentsiCanonsEquips.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtArrendamentsICanonsEquips.Text = mComptesGastosCadena

            ' The key "CompteArrendamentsICanonsEquips" keeps this list separate from the
            ' property-lease list saved by the next handler.
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICanonsEquips", txtArrendamentsICanonsEquips.Text)
        Else
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteArrendamentsICanonsEquips.Tag = ""
            txtArrendamentsICanonsEquips.ReadOnly = False
            txtArrendamentsICanonsEquips.Text = ""
        End If

        pnlCompteArrendamentsICanonsEquips.Visible = False

        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same save procedure for the property-lease accounts, writing to
    ''' txtArrendamentsICanonsImmobles and highlighting
    ''' btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.
    ''' </summary>
    Private Sub btnGuardarArrendamentsICanonsImmobles_Click(sender As Object, e As EventArgs) Handles btnGuardarCompteArrendamentsICanonsImmobles.Click
        Dim mComptesGastosCadena As String = ""
        Dim I As Integer
        Dim mItemChecked As Boolean = False

        For I = 0 To chkListBoxComptesArrendamentsICanonsImmobles.Items.Count - 1
            If chkListBoxComptesArrendamentsICanonsImmobles.GetItemChecked(I) = True Then
                mItemChecked = True
                If btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Tag = "" Then
                    Dim mBitMap As Bitmap = resaltarImatge(btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image)
                    btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = mBitMap
                    btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        I = 0

        If mItemChecked = True Then
            For Each oItem As Object In chkListBoxComptesArrendamentsICanonsImmobles.CheckedItems
                If I = chkListBoxComptesArrendamentsICanonsImmobles.CheckedItems.Count - 1 Then
                    mComptesGastosCadena += oItem
                Else
                    mComptesGastosCadena += oItem & ", "
                End If
                I = I + 1
            Next
            txtArrendamentsICanonsImmobles.Text = mComptesGastosCadena

            ' The text is stored in section "ComptesGastos" with key
            ' "CompteArrendamentsICanonsImmobles", and it holds exactly the text just shown in the
            ' text box.
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICanonsImmobles", txtArrendamentsICanonsImmobles.Text)
        Else
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Image = My.Resources.multilple
            btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Tag = ""
            txtArrendamentsICanonsImmobles.ReadOnly = False
            txtArrendamentsICanonsImmobles.Text = ""
        End If

        pnlCompteArrendamentsICanonsImmobles.Visible = False

        ' As in the other save handlers, the form shrinks by 130 pixels regardless of the current
        ' width, so it assumes the panel was opened from the widened state.
        Me.Width = Me.Width - 130

        mAmpliat = False

    End Sub

End Class
