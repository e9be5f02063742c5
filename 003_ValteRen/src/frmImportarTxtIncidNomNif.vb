''' <summary>
''' Dialog that makes the user pick one of four ways to resolve a difference, exchanged with the
''' rest of the program through the shared pbResolucióDiferència value. On load it translates
''' captions from control tags and preselects the option matching that value. On close it writes the
''' chosen option back, and for option 0 it first updates and saves the clsGwCompte record for the
''' code in txtCodi0.
''' </summary>
Public Class frmImportarTxtIncidNomNif

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is blocked by default and only allowed once one of the four options is checked,
        ' so the form cannot be dismissed without a choice.
        e.Cancel = True
        If opt0.Checked Then
            pbResolucióDiferència = 0
            Dim lCompte As New clsGwCompte
            lCompte.Carregar(LaActual, txtCodi0.Text, Nothing)
            ' Blank fields are skipped, so only non-empty entered values overwrite the loaded
            ' description and Nif.
            If Trim(txtDescripció1.Text) <> "" Then
                lCompte.ComDescripció = txtDescripció1.Text
            End If
            If Trim(txtNif1.Text) <> "" Then
                lCompte.ComNif = txtNif1.Text
            End If
            ' Saves under the code read back from the loaded record rather than the text in
            ' txtCodi0.
            lCompte.Desar(lCompte.ComCodi, Nothing)
            e.Cancel = False
        End If
        If opt1.Checked = True Then
            pbResolucióDiferència = 1
            e.Cancel = False
        End If
        If opt2.Checked = True Then
            pbResolucióDiferència = 2
            e.Cancel = False
        End If
        If opt3.Checked = True Then
            pbResolucióDiferència = 3
            e.Cancel = False
        End If
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim okCtrl As Object
        Dim cCtrl As Object

        Try
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            'Cercar per tots els controls de la pantalla
            For Each okCtrl In Me.Controls
                If okCtrl.tag <> "" Then
                    okCtrl.text = Trad(okCtrl.tag, okCtrl.text, False)
                End If
                'Els grups no entren a Tots els controls !!
                If LCase(Microsoft.VisualBasic.Left(okCtrl.name, 3)) = "grp" Then
                    For Each cCtrl In okCtrl.Controls
                        If cCtrl.tag <> "" Then
                            cCtrl.text = Trad(cCtrl.tag, cCtrl.text, False)
                        End If
                    Next cCtrl
                End If
            Next okCtrl
            If pbResolucióDiferència = 0 Then opt0.Checked = True
            If pbResolucióDiferència = 1 Then opt1.Checked = True
            If pbResolucióDiferència = 2 Then opt2.Checked = True
            If pbResolucióDiferència = 3 Then opt3.Checked = True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        ' Closing goes through Me_FormClosing, which records the choice or keeps the form open.
        Me.Close()
    End Sub
End Class
