' Copies the current database file (LaActual.Camí) to a path chosen in a save dialog. The copy can
' be left as it is, packed into a RAR archive by running winrar.exe, or packed into a ZIP archive
' through clsZipUtil. Afterwards it can open a new Outlook mail with the result attached. The
' three option handlers keep the dialog's suggested name and extension in step with the chosen
' format. Compressed output goes through a temporary copy of the database in the temp folder.
' zEnviarOutlook reads SaveFileDialog1.FileName, so it is only called after the dialog has
' returned OK.
Imports System.IO
Imports System.Windows.Forms
Public Class frmCopiarEnziparEnviar

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With SaveFileDialog1
                .FileName = LaActual.NomArxiu
                ' This does what optRAR's handler does, so the suggested name is right if RAR is
                ' already checked when the form opens.
                If optRAR.Checked Then
                    .FileName = LaActual.NomArxiu & ".rar"
                    .DefaultExt = ".rar"
                End If

            End With


            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Top-level controls with a non-empty Tag are translated. So are controls one level
            ' inside containers whose name starts with "grp" in any letter case; deeper nesting is
            ' not visited.
            For Each ctl As Control In Me.Controls
                If ctl.Tag <> "" Then ctl.Text = Trad(ctl.Tag, ctl.Text, True)
                If LCase(ctl.Name).StartsWith("grp") Then
                    For Each cctl In ctl.Controls
                        If cctl.tag <> "" Then cctl.text = trad(cctl.tag, cctl.text, True)
                    Next

                End If
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try

            ' The warning appears only for an uncompressed copy that will also be mailed.
            ' DefaultButton2 makes No the default, so pressing Enter cancels.
            If optNoCompr.Checked And chkOutlook.Checked Then
                Dim missatge As String = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Les bases de dades .mdb sense comprimir no solen ser admeses com a arxius adjunts a l'Otulook.{ES}Las bases de datos .mdb sin comprimir, no suelen ser admitidas como ficheros adjuntos en Outlook." _
                                                                    , "", False) & fCR(2) & Trad("Segur que voleu continuar ?{ES}Seguro que desea continuar ?", "", False)
                If MsgBox(missatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            End If

            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim Arxiu As String = SaveFileDialog1.FileName
                ' The paths are compared case-insensitively, so choosing the database itself as
                ' the target is refused before File.Copy runs.
                If LCase(Arxiu) = LCase(LaActual.Camí) Then
                    Dim missatge As String = Trad("No podeu copiar el fitxer de la comptabilitat actual sobre ell mateix.{ES}No puede copiar el fichero de la contabilidad actual sobre si mismo" _
                                                  , "", False)
                    MsgBox(missatge, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                If optNoCompr.Checked Then
                    File.Copy(LaActual.Camí, Arxiu, True)
                Else
                    'Copiem provisionalment la BD al %temp% amb el mateix nom
                    Dim Temp As String = Path.Combine(Path.GetTempPath, LaActual.NomArxiu)
                    ' If the database already lives in the temp folder, the routine stops here
                    ' rather than copy the file onto itself.
                    If LCase(Temp) = LCase(LaActual.Camí) Then Exit Sub
                    File.Copy(LaActual.Camí, Temp, True)

                    ' The old output is removed first, so the existence check further down shows
                    ' what this run produced. winrar's "a" command would otherwise add to an
                    ' existing archive.
                    If File.Exists(Arxiu) Then File.Delete(Arxiu)

                    If optRAR.Checked Then
                        'https://www.win-rar.com/predefined.html?&L=1
                        Me.Cursor = Cursors.WaitCursor
                        Dim p As Process = Nothing
                        ' "a" adds the file to the archive and "-ep" drops its folder path. Each
                        ' path is wrapped in quotes so paths with spaces pass as one argument.
                        p = Process.Start("winrar.exe", "a -ep """ & Arxiu & """ """ & Temp & """")
                        ' This waits in 15-second slices until winrar exits, keeping the wait
                        ' cursor shown meanwhile.
                        While p.WaitForExit(15000) = False

                        End While
                        Me.Cursor = Cursors.Default
                    End If

                    If optZIP.Checked Then
                        Dim zU As New clsZipUtil
                        zU.Comprimir("", Temp, Arxiu, False)
                    End If

                    ' Success is judged only by whether the output file exists. The temporary copy
                    ' is deleted only on success; on failure the mail step is skipped.
                    If File.Exists(Arxiu) Then
                        File.Delete(Temp)
                        Dim missatge As String = Trad("S'ha creat el fitxer " & Arxiu & ".{ES}Se ha creado el fichero " & Arxiu & ".", "", False)
                        MsgBox(missatge, MsgBoxStyle.OkOnly)
                    Else
                        Dim missatge As String = Trad("Ha fallat la confecció del fitxer " & Arxiu & ".{ES}Ha fallado la confección del fichero  " & Arxiu & ".", "", False)
                        MsgBox(missatge, MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If


                ' This is also reached after an uncompressed copy, which has no temporary file.
                If chkOutlook.Checked Then zEnviarOutlook()

            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub optNoCompr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNoCompr.CheckedChanged
        If optNoCompr.Checked Then
            With SaveFileDialog1
                .FileName = LaActual.NomArxiu
            End With
        End If
    End Sub

    Private Sub optRAR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRAR.CheckedChanged
        If optRAR.Checked Then
            With SaveFileDialog1
                .FileName = LaActual.NomArxiu & ".rar"
                .DefaultExt = ".rar"
            End With
        End If
    End Sub
    Private Sub optZIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZIP.CheckedChanged
        If optZIP.Checked Then
            With SaveFileDialog1
                .FileName = LaActual.NomArxiu & ".zip"
                .DefaultExt = ".zip"
            End With
        End If
    End Sub

    Private Sub zEnviarOutlook()
        Dim app As Microsoft.Office.Interop.Outlook.Application
        Try
            ' The subject and body are set blank, and Display opens the message for the user to
            ' fill in and send.
            app = New Microsoft.Office.Interop.Outlook.Application
            ' Create a new mail item.
            Dim mail As Microsoft.Office.Interop.Outlook.MailItem = _
            app.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            ' Set the subject and body of the mail message.
            mail.Subject() = ""
            mail.Body() = ""
            ' Add an attachment.
            Dim attachments As Microsoft.Office.Interop.Outlook.Attachments
            attachments = mail.Attachments
            ' The attachment is the path the user picked in the save dialog.
            attachments.Add(SaveFileDialog1.FileName, , , )
            mail.Display()
        Catch ex As Exception
            MessageBox.Show("Error Outlook" & fCR(2) & ex.Message)
        Finally : app = Nothing
        End Try
    End Sub

End Class
