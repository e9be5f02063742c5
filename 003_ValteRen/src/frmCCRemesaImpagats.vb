''' <summary>
''' Dialog that collects a date and a description for notifying a remittance's unpaid items, and
''' previews the result by filling placeholders in the caller-supplied mMostra template. Accepting
''' checks the date against the current fiscal year and lock date and requires an active journal;
''' only then are pbTriat, pbTriatDescripció and pbTriatDate set for the caller to read after the
''' form closes. Change events refresh the preview only after the first activation.
''' </summary>
Public Class frmCCRemesaImpagats
    Public mMostra As String = ""
    ''' <summary>
    ''' Stays True until the first Activated, so value-change events raised while the form is being
    ''' set up do not rebuild the preview.
    ''' </summary>
    Dim mPrimeraActivacio As Boolean = True

    Private Sub frmCCRemesaImpagats_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivacio = True Then
            mPrimeraActivacio = False
            zMostra()
        End If
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivacio = True
        ' Clears the shared result first, so closing the form any other way reports that nothing
        ' was chosen.
        pbTriatDescripció = ""
        pbTriat = False
        ' Only controls with these name prefixes are translated, using each control's Tag as the
        ' key.
        If pbIdiomaActual <> "CA" Then
            Me.Text = "Notificación de inpagados de una remesa"
            For Each Control As Control In Me.Controls
                Select Case Microsoft.VisualBasic.Left(Control.Name, 3)
                    Case "grp", "btn", "lbl", "opt", "chk"
                        Control.Text = Trad(Control.Tag, Control.Text, False)
                End Select
            Next
        End If
    End Sub
    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        pbTriat = False
        ' Each failed check leaves pbTriat False and keeps the form open so the user can correct
        ' the input.
        If Not LaActual.ÉsExercici(dtpData.Value) Then
            MsgBox("( " & dtpData.Value & " )" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.", False) & fCR(1) & LaActual.DataInici & "  -  " & LaActual.DataFi, MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If
        ' The lock check runs only when a lock date is set; a date on or before it is rejected.
        If LaActual.DataBloqueig <> pbDataBuida Then
            If dtpData.Value <= LaActual.DataBloqueig Then
                MsgBox(Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig & fCR(1) & Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If Not EscollirDiariActiu(LaActual) Then
            Exit Sub
        End If
        pbTriat = True
        pbTriatDescripció = txtDescripcio.Text
        pbTriatDate = dtpData.Value
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        pbTriat = False
        Me.Close()
    End Sub

    Private Sub zMostra()
        ' Start 1 with the count omitted replaces every occurrence. The description is trimmed,
        ' then padded or cut to exactly 35 characters; for example, "Abc" becomes "Abc" followed
        ' by 32 spaces.
        txtMostra.Text = Replace(mMostra, "#Data#", dtpData.Value.Date, 1,,)
        txtMostra.Text = Replace(txtMostra.Text, "#Descripcio#", Microsoft.VisualBasic.Left(Trim(txtDescripcio.Text) _
            & Space(35), 35), 1,,)
        txtMostra.Text = Replace(txtMostra.Text, "#Descripcio_NomBanc#", Microsoft.VisualBasic.Left(Trim(txtDescripcio.Text) _
            & " " & lblNomBanc.Text & Space(35), 35), 1,,)
    End Sub

    Private Sub dtpData_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpData.ValueChanged
        ' Ignored during first activation, because Activated itself builds the first preview.
        If mPrimeraActivacio = True Then
        Else
            zMostra()
        End If
    End Sub

    Private Sub txtDescripcio_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDescripcio.TextChanged
        If mPrimeraActivacio = True Then
        Else
            zMostra()
        End If
    End Sub
End Class
