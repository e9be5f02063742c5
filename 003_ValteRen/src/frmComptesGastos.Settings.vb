' Stores an account value for each of eighteen categories, plus a separate Partida value, in the
' per-user VB settings store under the section ComptesGastos. On load the form restores its
' position and size, translates tagged captions, hides every side panel, fills the text boxes from
' the stored settings and then runs the FMS routines. Each selection button gets a value from
' TriaCompte and saves it at once, while Acceptar writes all nineteen boxes back and closes the
' form. The side-panel buttons share mAmpliat and mAnteriorPanel so the form widens only once,
' however many panels are switched between.
Option Explicit On
Imports System.Data.OleDb
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

#Region "Load"

    ''' <summary>
    ''' Builds the form's starting state: geometry, translated captions, hidden panels, stored
    ''' values, and then the FMS routines. Any exception along the way is shown in a message box and
    ''' the form stays open. Steps after the failing one are skipped.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Each geometry helper gets the form name, a default, a lower value and an upper
            ' value. Top and Left are passed three quarters of the screen extent, so with a pbYmax
            ' of 800 the Top call gets 600.
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            ' Width and Height are passed their designer size as the default and their MinimumSize
            ' as the lower value.
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Only a non-empty Tag triggers Trad, with the current caption passed alongside it.
            ' Controls without a tag keep their designer text.
            If Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Translation reaches at most three levels of controls. Only children whose names
            ' start with "grp" (in any letter case) are entered. A panel named pnl... is not
            ' entered, so its tagged children keep their designer text.
            For Each ctrl In Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)

                ' The prefix test uses LCase, so "GRPDades" and "grpDades" are both entered.
                If LCase(Strings.Left(ctrl.name, 3)) = "grp" Then
                    For Each subCtrl In ctrl.Controls
                        If subCtrl.tag <> "" Then subCtrl.text = Trad(subCtrl.tag, subCtrl.text, False)

                        ' A grp container inside a grp container is entered once more. Any
                        ' containers within that third level are not entered.
                        If LCase(Strings.Left(subCtrl.name, 3)) = "grp" Then
                            For Each subSubCtrl In subCtrl.Controls
                                If subSubCtrl.tag <> "" Then subSubCtrl.text = Trad(subSubCtrl.tag, subSubCtrl.text, False)
                            Next
                        End If

                    Next
                End If
            Next

            'Amagar Fms Filtratge Multiple
            pnlCompteAjudes.Visible = False
            ' All eighteen pnlCompte panels start hidden, so the side-panel buttons can rely on
            ' mAmpliat starting False with the form at its base width.
            pnlCompteAltresTributs.Visible = False
            pnlCompteAmortitzacioImmobilitzatMaterial.Visible = False
            pnlCompteAprovisionament.Visible = False
            pnlCompteArrendamentServeis.Visible = False
            pnlCompteArrendamentsICanonsEquips.Visible = False
            pnlCompteArrendamentsICanonsImmobles.Visible = False
            pnlCompteCompraBensIAltresServeis.Visible = False
            pnlCompteInversio.Visible = False
            pnlComptePrimaAssegurances.Visible = False
            pnlComptePublicitat.Visible = False
            pnlCompteReparacionsIConservacio.Visible = False
            pnlCompteSeguretatSocial.Visible = False
            pnlCompteServeisProfessionalsIndependents.Visible = False
            pnlCompteSousISalaris.Visible = False
            pnlCompteSuministres.Visible = False
            pnlCompteTreballsRealitzatsAltresEmpreses.Visible = False
            pnlCompteViatgesIEstancies.Visible = False

            ' The text boxes are filled from the store before the other two calls run. Anything
            ' those calls read from the boxes therefore sees the stored values.
            zLlegirSettings()
            zOmplirFms()
            carregarSettingsFMS()
        Catch ex As Exception
            ' fCR(1) separates the routine label from the exception text in the message.
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' Writes every account box and the Partida box back under ComptesGastos, then closes the form.
    ''' The text is stored exactly as typed, and an empty box stores an empty value. The key names
    ''' must match those in zLlegirSettings character for character. Four of them carry accents that
    ''' the control names lack. If the keys differ, the value reads back as the empty default.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris", txtSousISalaris.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial", txtSeguretatSocial.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentServeis", txtArrendamentServeis.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsImmobles", txtArrendamentsICanonsImmobles.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsEquips", txtArrendamentsICanonsEquips.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteSuministres", txtSuministres.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances", txtPrimaAssegurances.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis", txtCompraBensIAltresServeis.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament", txtAprovisionament.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat", txtPublicitat.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses", txtTreballsRealitzatsAltresEmpreses.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacióImmobilitzatMaterial", txtAmortitzacioImmobilitzatMaterial.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents", txtServeisProfessionalsIndependents.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs", txtAltresTributs.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservació", txtReparacionsIConservacio.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteAjudes", txtAjudes.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies", txtViatgesIEstancies.Text)
        SaveSetting(Application.ProductName, "ComptesGastos", "CompteInversió", txtInversio.Text)

        ' The Partida value is saved under the key PartidaIndirectes. No selection button is shown
        ' for it, so its only sources are typing and this Acceptar save.
        SaveSetting(Application.ProductName, "ComptesGastos", "PartidaIndirectes", txtPartida.Text)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads back every key written by btnAcceptar_Click and the selection handlers. A key that has
    ''' never been saved yields the default "", which leaves its box empty.
    ''' </summary>
    Private Sub zLlegirSettings()
        txtSousISalaris.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris", "")
        txtSeguretatSocial.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial", "")
        txtArrendamentServeis.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentServeis", "")
        txtArrendamentsICanonsImmobles.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsImmobles", "")
        txtArrendamentsICanonsEquips.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsEquips", "")
        txtSuministres.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteSuministres", "")
        txtPrimaAssegurances.Text = GetSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances", "")
        txtCompraBensIAltresServeis.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis", "")
        txtAprovisionament.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament", "")
        txtPublicitat.Text = GetSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat", "")
        txtTreballsRealitzatsAltresEmpreses.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses", "")
        txtAmortitzacioImmobilitzatMaterial.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacióImmobilitzatMaterial", "")
        txtServeisProfessionalsIndependents.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents", "")
        txtAltresTributs.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs", "")
        txtReparacionsIConservacio.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservació", "")
        txtAjudes.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteAjudes", "")
        txtViatgesIEstancies.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies", "")
        txtInversio.Text = GetSetting(Application.ProductName, "ComptesGastos", "CompteInversió", "")

        ' Partida is read last. Like the account keys, it falls back to "" when absent.
        txtPartida.Text = GetSetting(Application.ProductName, "ComptesGastos", "PartidaIndirectes", "")
    End Sub

    ''' <summary>
    ''' Each selection handler follows the same pattern. The number is stored into a String and
    ''' passed to TriaCompte as "55". The result replaces the box text and is saved at once, so the
    ''' choice survives even if the form is closed without Acceptar. An empty result is treated as a
    ''' cancel: the box, the stored setting and the FMS state all stay as they were.
    ''' </summary>
    Private Sub btnTriaCompteSousISalaris_Click(sender As Object, e As EventArgs) Handles btnTriaCompteSousISalaris.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        ' lFiltre is reused: it holds the filter going in and the chosen account coming out.
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtSousISalaris.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSousISalaris", txtSousISalaris.Text)
            ' The FMS routine is rerun after the save, so it runs with the new value already in
            ' both the box and the store.
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Sous i Salaris, but it writes the CompteSeguretatSocial key.
    ''' </summary>
    Private Sub btnTriaCompteSeguretatSocial_Click(sender As Object, e As EventArgs) Handles btnTriaCompteSeguretatSocial.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtSeguretatSocial.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSeguretatSocial", txtSeguretatSocial.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteArrendamentServeis key.
    ''' </summary>
    Private Sub btnTriaCompteArrendamentServeis_Click(sender As Object, e As EventArgs) Handles btnTriaCompteArrendamentServeis.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtArrendamentServeis.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentServeis", txtArrendamentServeis.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' The key here contains "Cànons" with an accent, which must match the read in zLlegirSettings.
    ''' </summary>
    Private Sub btnTriaCompteArrendamentsICànonsImmobles_Click(sender As Object, e As EventArgs) Handles btnTriaCompteArrendamentsICànonsImmobles.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtArrendamentsICanonsImmobles.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsImmobles", txtArrendamentsICanonsImmobles.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with the accented "Cànons" form of the key for equipment.
    ''' </summary>
    Private Sub btnTriaCompteArrendamentsICànonsEquips_Click(sender As Object, e As EventArgs) Handles btnTriaCompteArrendamentsICànonsEquips.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtArrendamentsICanonsEquips.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteArrendamentsICànonsEquips", txtArrendamentsICanonsEquips.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteSuministres key.
    ''' </summary>
    Private Sub btnTriaCompteSuministres_Click(sender As Object, e As EventArgs) Handles btnTriaCompteSuministres.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtSuministres.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteSuministres", txtSuministres.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the ComptePrimaAssegurances key.
    ''' </summary>
    Private Sub btnTriaComptePrimaAssegurances_Click(sender As Object, e As EventArgs) Handles btnTriaComptePrimaAssegurances.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtPrimaAssegurances.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "ComptePrimaAssegurances", txtPrimaAssegurances.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteTreballsRealitzatsAltresEmpreses key.
    ''' </summary>
    Private Sub btnTriaCompteTreballsRealitzatsAltresEmpreses_Click(sender As Object, e As EventArgs) Handles btnTriaCompteTreballsRealitzatsAltresEmpreses.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtTreballsRealitzatsAltresEmpreses.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteTreballsRealitzatsAltresEmpreses", txtTreballsRealitzatsAltresEmpreses.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteCompraBensIAltresServeis key.
    ''' </summary>
    Private Sub btnTriaCompteCompraBensIAltresServeis_Click(sender As Object, e As EventArgs) Handles btnTriaCompteCompraBensIAltresServeis.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtCompraBensIAltresServeis.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteCompraBensIAltresServeis", txtCompraBensIAltresServeis.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteAprovisionament key.
    ''' </summary>
    Private Sub btnTriaCompteAprovisionament_Click(sender As Object, e As EventArgs) Handles btnTriaCompteAprovisionament.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtAprovisionament.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAprovisionament", txtAprovisionament.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the ComptePublicitat key.
    ''' </summary>
    Private Sub btnTriaComptePublicitat_Click(sender As Object, e As EventArgs) Handles btnTriaComptePublicitat.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtPublicitat.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "ComptePublicitat", txtPublicitat.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' The stored key is spelled "Amortització" with an accent, while the text box name has none.
    ''' </summary>
    Private Sub btnTriaCompteAmortitzacióImmobilitzatMaterial_Click(sender As Object, e As EventArgs) Handles btnTriaCompteAmortitzacióImmobilitzatMaterial.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtAmortitzacioImmobilitzatMaterial.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAmortitzacióImmobilitzatMaterial", txtAmortitzacioImmobilitzatMaterial.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteServeisProfessionalsIndependents key.
    ''' </summary>
    Private Sub btnTriaCompteServeisProfessionalsIndependents_Click(sender As Object, e As EventArgs) Handles btnTriaCompteServeisProfessionalsIndependents.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtServeisProfessionalsIndependents.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteServeisProfessionalsIndependents", txtServeisProfessionalsIndependents.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteAltresTributs key.
    ''' </summary>
    Private Sub btnTriaCompteAltresTributs_Click(sender As Object, e As EventArgs) Handles btnTriaCompteAltresTributs.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtAltresTributs.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAltresTributs", txtAltresTributs.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' The key uses the accented "Conservació". The handled button is the unaccented
    ''' btnTriaCompteReparacionsIConservacio.
    ''' </summary>
    Private Sub btnTriaCompteReparacionsIConservació_Click(sender As Object, e As EventArgs) Handles btnTriaCompteReparacionsIConservacio.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtReparacionsIConservacio.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteReparacionsIConservació", txtReparacionsIConservacio.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteAjudes key.
    ''' </summary>
    Private Sub btnTriaCompteAjudes_Click(sender As Object, e As EventArgs) Handles btnTriaCompteAjudes.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtAjudes.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteAjudes", txtAjudes.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, but it writes the CompteViatgesIEstancies key.
    ''' </summary>
    Private Sub btnTriaCompteViatgesIEstancies_Click(sender As Object, e As EventArgs) Handles btnTriaCompteViatgesIEstancies.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtViatgesIEstancies.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteViatgesIEstancies", txtViatgesIEstancies.Text)
            carregarSettingsFMS()
        End If
    End Sub

    ''' <summary>
    ''' The key uses the accented "Inversió", matching the read in zLlegirSettings.
    ''' </summary>
    Private Sub btnTriaCompteInversió_Click(sender As Object, e As EventArgs) Handles btnTriaCompteInversio.Click
        Dim lFiltre As String
        lFiltre = 55        'Grup de Despesa
        lFiltre = TriaCompte(lFiltre)
        If lFiltre <> "" Then
            txtInversio.Text = lFiltre
            SaveSetting(Application.ProductName, "ComptesGastos", "CompteInversió", txtInversio.Text)
            carregarSettingsFMS()
        End If
    End Sub

#End Region

#Region "Filtratge Multiple"

#Region "Compte Sous i Salaris"

    ''' <summary>
    ''' This toggles the side panel using mAmpliat and mAnteriorPanel. If the form is not widened,
    ''' it grows by 130 and shows this panel. If it is widened and a different panel was last shown,
    ''' the width stays and this panel is shown. If this panel was the last one shown, the form
    ''' shrinks by 130 and the panel is hidden. For example, with a width of 600: clicking A gives
    ''' 730 with A shown; clicking B keeps 730 and shows B; clicking B again returns to 600.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteSousISalaris_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteSousISalaris.Click
        If Not mAmpliat Then
            With Me
                .Width += 130
                mAmpliat = True
            End With
        Else
            ' The Then branch is empty on purpose. Switching from another panel falls through to
            ' the show step below without changing the width.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> pnlCompteSousISalaris.Name Then
            Else
                With Me
                    .Width -= 130
                    pnlCompteSousISalaris.Visible = False
                    ' mAnteriorPanel keeps this panel's name after collapsing. The next click
                    ' finds mAmpliat False, widens the form again and shows the panel.
                    mAmpliat = False
                End With
                Exit Sub
            End If
        End If
        pnlCompteSousISalaris.Visible = True
        mAnteriorPanel = pnlCompteSousISalaris.Name
        ' zAmagarFms receives the name of the panel just made visible.
        zAmagarFms(mAnteriorPanel)
    End Sub

#End Region

#Region "Compte Seguretat Social"

    ''' <summary>
    ''' Same widen, switch and collapse logic, applied to the Seguretat Social panel.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteSeguretatSocial_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteSeguretatSocial.Click
        If Not mAmpliat Then
            With Me
                .Width += 130
                mAmpliat = True
            End With
        Else
            ' Falls through when another panel was last shown, keeping the extra 130 in width.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> pnlCompteSeguretatSocial.Name Then
            Else
                With Me
                    .Width -= 130
                    pnlCompteSeguretatSocial.Visible = False
                    mAmpliat = False
                End With
                Exit Sub
            End If
        End If
        ' Shown and recorded before zAmagarFms, so that call receives this panel's name.
        pnlCompteSeguretatSocial.Visible = True
        mAnteriorPanel = pnlCompteSeguretatSocial.Name
        zAmagarFms(mAnteriorPanel)
    End Sub

#End Region

#Region "Compte Arrendament Serveis"

    ''' <summary>
    ''' Same toggle logic, using pnlCompteArrendamentServeis.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteArrendamentServeis_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteArrendamentServeis.Click
        If Not mAmpliat Then
            With Me
                .Width += 130
                mAmpliat = True
            End With
        Else
            ' Only a repeat click on this same panel, or a missing previous name, reaches the
            ' collapse branch.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> pnlCompteArrendamentServeis.Name Then
            Else
                With Me
                    .Width -= 130
                    pnlCompteArrendamentServeis.Visible = False
                    mAmpliat = False
                End With
                Exit Sub
            End If
        End If
        ' The shared state is updated, so a second click on this button collapses the form.
        pnlCompteArrendamentServeis.Visible = True
        mAnteriorPanel = pnlCompteArrendamentServeis.Name
        zAmagarFms(mAnteriorPanel)
    End Sub

#End Region

#Region "Compte Arrendaments i Canons Immobles"

    ''' <summary>
    ''' Same toggle logic, using pnlCompteArrendamentsICanonsImmobles.
    ''' </summary>
    Private Sub btnFiltratgeMultipleCompteArrendamentsICanonsImmobles_Click(sender As Object, e As EventArgs) Handles btnFiltratgeMultipleCompteArrendamentsICanonsImmobles.Click
        If Not mAmpliat Then
            With Me
                .Width += 130
                mAmpliat = True
            End With
        Else
            ' Switching from any other panel leaves the width unchanged and continues to the show
            ' step.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> pnlCompteArrendamentsICanonsImmobles.Name Then
            Else
                With Me
                    .Width -= 130
                    pnlCompteArrendamentsICanonsImmobles.Visible = False
                    mAmpliat = False
                End With
                Exit Sub
            End If
        End If
        ' The panel is made visible and recorded, and then zAmagarFms is passed its name.
        pnlCompteArrendamentsICanonsImmobles.Visible = True
        mAnteriorPanel = pnlCompteArrendamentsICanonsImmobles.Name
        zAmagarFms(mAnteriorPanel)
        Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
        cn.Open()
        cn.Dispose()
    End Sub

#End Region

#End Region

End Class
