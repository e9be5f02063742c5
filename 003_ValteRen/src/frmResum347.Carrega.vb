' Sets up and tears down the form that builds an annual summary from the accounting loaded in
' LaActual. Load restores the saved window geometry, translates captions when the language is not
' CA, and fills in default values. The first Activated event then picks the IVA or accounts mode.
' When the fiscal year does not start in January, it may also load the previous year's accounting
' into LaComparada and set mDosExercicis. The option handlers switch between the grpComptes and
' grpSeleccio panels, and FormClosing saves the geometry and closes both connections.
Option Explicit On

Imports System.Data.OleDb

Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form

#Region "Declaracions"

#End Region

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' mPrimeraActivacio is set in Me_Load and cleared here, so this setup runs only on the
        ' first activation and not each time the form regains focus.
        If mPrimeraActivacio Then
            mPrimeraActivacio = False
            Me.Text = Me.Text & Space(4) & Trad(8.026, "Any", False) & ": " & LaActual.AnyInici
            If LaActual.OpcióIva = True Then
                optIVA.Checked = True
            Else
                optComptes.Checked = True
                optIVA.Enabled = False
                optIVA2.Enabled = False
            End If
            lblProces.Visible = False
            'Quin procés, mesos, any inici
            If LaActual.MesInici <> 1 Then
                lblArxiuActual.Visible = True
                lblArxiuActual.Text = LaActual.NomArxiu
                lblMesosActual.Visible = True
                ' The current file covers the first 13 - MesInici periods. For example, MesInici =
                ' 4 labels Periodes(1) to Periodes(9) here, and the line for the previous file
                ' labels Periodes(10) to Periodes(12).
                lblMesosActual.Text = LaActual.Periodes(1) & " - " & LaActual.Periodes(13 - LaActual.MesInici) & " :"
                lblArxiuAnterior.Visible = True
                lblArxiuAnterior.Text = ""
                lblMesosAnterior.Visible = True
                lblMesosAnterior.Text = LaActual.Periodes((13 - LaActual.MesInici) + 1) & " - " & LaActual.Periodes(12) & " :"
                Dim Msg As String = Trad(1039.151, "L'exercici d'aquesta comptabilitat, no es correspon als anys naturals.", False) & fCR(1)
                Msg &= Replace(Trad(1039.152, "Pel resum de l'any #, voleu adjuntar-hi informació de l'exercici anterior ?", False), "#", LaActual.AnyInici)
                If MsgBox(Msg, vbYesNo) = MsgBoxResult.Yes Then
                    ' Browsing starts from LaComparada's path if one is set, or else from
                    ' LaActual's. An empty result skips the load and leaves mDosExercicis False.
                    Dim m As String = LaComparada.Explorar(IIf(LaComparada.Camí = "", LaActual.Camí, LaComparada.Camí))
                    If m <> "" Then
                        LaComparada.Buidar()
                        ' A failed load exits without closing the form. Because mPrimeraActivacio
                        ' is already False, the question is not asked again on later activations.
                        If LaComparada.Carregar(m, False, False, True, "") = False Then
                            Exit Sub
                        End If
                        ' The chosen file must have the same start month and a start year exactly
                        ' one lower, or the form closes.
                        If LaComparada.MesInici <> LaActual.MesInici Or LaComparada.AnyInici <> LaActual.AnyInici - 1 Then
                            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(1039.153, "La comptabilitat escollida, no correspon a l'exercici anterior de la", False) & fCR(1) & Trad(1039.154, "comptabilitat en la que esteu treballant.", False), MsgBoxStyle.Exclamation)
                            Me.Close()
                            Exit Sub
                        End If
                        lblArxiuAnterior.Text = LaComparada.NomArxiu
                        mDosExercicis = True
                    End If
                End If
                ' optIVA2 is only offered when the year starts in January.
                optIVA2.Visible = False
            Else
                lblMesosActual.Visible = False
                lblMesosAnterior.Visible = False
                lblArxiuActual.Visible = False
                lblArxiuAnterior.Visible = False
                optIVA.Text = optIVA.Text & " " & LaActual.AnyInici
                ' With AnyInici = N, "#" becomes "N-N+1". Here + is evaluated before &, so the
                ' year is added numerically.
                optIVA2.Text = Replace(optIVA2.Text, "#", LaActual.AnyInici & "-" & LaActual.AnyInici + 1)
            End If
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' State is a ConnectionState value, and Closed is 0, so any other state counts as True
            ' and the connection is closed and disposed.
            If mConnActual.State Then
                mConnActual.Close()
                mConnActual.Dispose()
            End If
            If mConnComparada.State Then
                mConnComparada.Close()
                mConnComparada.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Load runs before the first Activated event, so both flags are reset before the
            ' activation setup reads them.
            mPrimeraActivacio = True
            mDosExercicis = False
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            If pbIdiomaActual <> "CA" Then
                Me.Text = Trad(Me.Tag, Me.Text, True)
                ' Translation goes only one level into containers whose names start with grp or
                ' pan. A component tagged "grpSeleccio" has its own children translated too, which
                ' gives a third level. The members are late-bound on Object.
                For Each Contenidor As Object In Me.Controls
                    If Contenidor.tag <> "" Then Contenidor.text = Trad(Contenidor.tag, Contenidor.text, False)
                    If LCase(Microsoft.VisualBasic.Left(Contenidor.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(Contenidor.name, 3)) = "pan" Then
                        For Each Component As Object In Contenidor.Controls
                            If Component.tag <> "" Then
                                If Component.tag = "grpSeleccio" Then
                                    Component.tag = ""
                                    For Each c As Object In Component.Controls
                                        If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                                    Next
                                End If
                                Component.text = Trad(Component.tag, Component.text, False)
                            End If
                        Next
                    End If
                Next
            End If


            lblMoneda.Text = LaActual.SímbolMoneda
            ' The default minimum amount depends on whether the accounting is kept in euros.
            If LaActual.Euros Then
                txtImportMinim.Text = Format(3005.06, "0.00")
            Else
                txtImportMinim.Text = 500000
            End If

            ' Both CA and AN select the first language item, and every other language selects the
            ' second.
            If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
                comboIdioma.Text = comboIdioma.Items(0)
            Else
                comboIdioma.Text = comboIdioma.Items(1)
            End If
            txtPersona.Text = LaActual.ContactePerso
            txtTelefon.Text = LaActual.ContacteTelef

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub optComptes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optComptes.CheckedChanged
        grpComptes.Visible = True
        grpSeleccio.Visible = False
        ' Switching to accounts mode clears the NIF filter before the account list is reloaded.
        chkNIF.Checked = False
        txtNIF.Text = ""
        zCarregarComptesCliPro()
        ' When the year starts in January, changing mode discards any two-year state. In the
        ' split-year case, the flag set during activation is kept.
        If LaActual.MesInici = 1 Then mDosExercicis = False
    End Sub

    Private Sub optIVA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIVA.CheckedChanged
        grpComptes.Visible = False
        grpSeleccio.Visible = True
        If LaActual.MesInici = 1 Then mDosExercicis = False
    End Sub


    Private Sub btnModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        Dim frmComptesES As New frmAssignacioComptesEspecials
        frmComptesES.ShowDialog()
        frmComptesES.Dispose()
        ' The customer and supplier accounts are reloaded after the dialog closes, so any
        ' assignment changes made there appear in the list.
        zCarregarComptesCliPro()
    End Sub

End Class
