' Lets the user upload the current accounting file to an FTP server, either as the database file
' itself or as a ZIP built in the temp folder. On load, the form is translated and filled with the
' FTP credentials held by LaActual. btnContinuar_Click checks the input, picks or builds the local
' file, asks for confirmation and then calls CarregarArchiuFTP, which streams the file in blocks
' and reports progress in the status strip. Credentials are saved only after the upload returns
' without error. The fields set by btnContinuar_Click are also read by CarregarArchiuFTP for its
' progress text, so they must be set before it runs.
Imports System.Windows.Forms
Imports System.IO
Imports System.Net

Public Class frmFtpPujarComptabilitat
    Private mClsZipUtil As New clsZipUtil
    ''' <summary>
    ''' Remote file name and progress label text; set by btnContinuar_Click before the upload and
    ''' read inside CarregarArchiuFTP.
    ''' </summary>
    Private mFitxerLocalNom As String
    Private mFitxerLocalCamí As String
    Private mFitxerLocalInfo As FileInfo

    Private Sub frmFtpPujarComptabilitat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Traduir
            If pbIdiomaActual <> "CA" Then
                ' Translation runs only when the language is not "CA", and only for controls with
                ' a non-empty Tag.
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each lpControl In Me.Controls
                    If lpControl.tag <> "" Then lpControl.text = Trad(lpControl.tag, lpControl.text)
                    ' Only one level of nesting is translated, and only inside controls whose name
                    ' starts with "grp" (any case).
                    If LCase(Microsoft.VisualBasic.Left(lpControl.name, 3)) = "grp" Then ' Traduir controls dins grups
                        For Each lpControl2 In lpControl.Controls
                            If lpControl2.tag <> "" Then lpControl2.text = Trad(lpControl2.tag, lpControl2.text)
                        Next
                    End If
                Next
            End If

            txtFtpPassword.Text = LaActual.FtpPassword
            txtFtpServidor.Text = LaActual.FtpServidor
            txtFtpUser.Text = LaActual.FtpUser

            ' If any one of the three stored values is non-empty, the delete button is shown and
            ' saving starts ticked.
            btnEliminarCredencials.Visible = LaActual.FtpPassword <> "" Or LaActual.FtpServidor <> "" Or LaActual.FtpUser <> ""
            chkDesarCredencials.Checked = LaActual.FtpPassword <> "" Or LaActual.FtpServidor <> "" Or LaActual.FtpUser <> ""

        Catch ex As Exception
            MsgBox("frmFtpPujarComptabilitat_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        Try
            Dim laError As String
            ' The trimmed text is written back to the boxes, so the empty check, the upload and
            ' the saved credentials all use the trimmed values.
            txtFtpPassword.Text = Trim(txtFtpPassword.Text)
            txtFtpServidor.Text = Trim(txtFtpServidor.Text)
            txtFtpUser.Text = Trim(txtFtpUser.Text)
            If txtFtpPassword.Text = "" Or txtFtpServidor.Text = "" Or txtFtpUser.Text = "" Then
                laError = Trad("Cal completar les dades d'identificació.{ES}Debe completar los datos de identificación.", "")
                MsgBox(laError, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If optZip.Checked Then
                ' The replace ignores case and changes every match, e.g. "Empresa.MDB" becomes
                ' "Empresa.zip"; a name without ".mdb" stays unchanged.
                mFitxerLocalNom = Replace(LaActual.NomArxiu, ".mdb", ".zip", 1, -1, CompareMethod.Text)
                mFitxerLocalCamí = Path.Combine(Path.GetTempPath(), mFitxerLocalNom)
                ' An old ZIP is deleted first so that the existence check below only passes for a
                ' file made in this run.
                If File.Exists(mFitxerLocalCamí) Then File.Delete(mFitxerLocalCamí)
                mClsZipUtil.Comprimir(Path.GetDirectoryName(LaActual.Camí), LaActual.NomArxiu, mFitxerLocalCamí, False)
                If Not File.Exists(mFitxerLocalCamí) Then
                    laError = Trad("Ha fallat la confecció del fitxer ZIP.{ES}Ha fallado la confección del fichero ZIP.", "")
                    MsgBox(laError)
                    Exit Sub
                End If

            ElseIf optMdb.Checked Then
                ' In .mdb mode the file is uploaded from where it lies, under its own name.
                mFitxerLocalNom = LaActual.NomArxiu
                mFitxerLocalCamí = LaActual.Camí
            Else
                MsgBox(Trad("Escolliu el format que voleu utilitzar{ES}Escoja el formato a utilizar", "") & " (.mdb / .zip)")
                Exit Sub
            End If

            mFitxerLocalInfo = New FileInfo(mFitxerLocalCamí)

            laError = Trad("Pujar la comptabilitat actual : {ES}Subir la contabilidad actual : ", "") & fCR(1) _
                & Space(10) & LaActual.Nom & fCR(1) _
                & Trad("a la carpeta :{ES}a la carpeta :", "") & fCR(1) _
                & Space(10) & txtFtpServidor.Text & fCR(1) _
                & Trad("fitxer a pujar: {ES}fichero a subir: ", "") & fCR(1) _
                & Space(10) & mFitxerLocalCamí & fCR(1) _
                & Trad("tamany del fitxer: {ES}tamaño del fichero: ", "") & fCR(1) _
                & Space(10) & "   (" & Format(mFitxerLocalInfo.Length / 1024 / 1024, "#,0.0") & " MBytes)" & fCR(2) _
                & Trad("Voleu continuar ?{ES}Desea continuar ?", "")

            ' DefaultButton2 makes No the default, so pressing Enter does not start the upload.
            If MsgBox(laError, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ToolStripProcésEnCurs.Text = Trad(" Pujant  {ES} Subiendo  ", "") & txtFtpServidor.Text
                StatusStrip1.Refresh()
                btnContinuar.Enabled = False
                Cursor.Current = Cursors.WaitCursor

                ' Errors raised inside the transfer loop are shown there and rethrown, so the
                ' credential saving and the end message below are skipped.
                CarregarArchiuFTP(mFitxerLocalCamí, mFitxerLocalNom, txtFtpServidor.Text, txtFtpUser.Text, txtFtpPassword.Text)

                ' Each value is saved only if it differs from the one held by LaActual, and each
                ' save shows its own status text.
                If chkDesarCredencials.Checked Then
                    If LaActual.FtpPassword <> txtFtpPassword.Text Then
                        ToolStripProcésEnCurs.Text = Trad(" Desant credencials (contrasenya)  {ES} Guardando credenciales (contraseña)  ", "") & txtFtpServidor.Text
                        StatusStrip1.Refresh()
                        LaActual.DesarClau("DadFtpPassword", txtFtpPassword.Text)
                    End If
                    If LaActual.FtpServidor <> txtFtpServidor.Text Then
                        ToolStripProcésEnCurs.Text = Trad(" Desant credencials (servidor)  {ES} Guardando credenciales (servidor)  ", "") & txtFtpServidor.Text
                        StatusStrip1.Refresh()
                        LaActual.DesarClau("DadFtpServidor", txtFtpServidor.Text)
                    End If
                    If LaActual.FtpUser <> txtFtpUser.Text Then
                        ToolStripProcésEnCurs.Text = Trad(" Desant credencials (usuari)  {ES} Guardando credenciales (usuario)  ", "") & txtFtpServidor.Text
                        StatusStrip1.Refresh()
                        LaActual.DesarClau("DadFtpUser", txtFtpUser.Text)
                    End If
                End If

                Cursor.Current = Cursors.Default
                MsgBox(Trad("Pujada finalitzada{ES}Subida finalizada", ""))
                btnContinuar.Enabled = True

                ToolStripProcésEnCurs.Text = "--"
                StatusStrip1.Refresh()
                ' The form closes only after a successful upload; on error it stays open with the
                ' button enabled again.
                Me.Close()
            End If
        Catch ex As Exception
            ' After a transfer failure the user sees two messages: the one from CarregarArchiuFTP
            ' and this one.
            Cursor.Current = Cursors.Default
            btnContinuar.Enabled = True
            MsgBox("btnContinuar_click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminarCredencials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarCredencials.Click
        Dim laError As String = Trad("Voleu eliminar les credencials desades actualment{ES}Desea eliminar las credenciales guardadas actualmente", "")
        If MsgBox(laError, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Each credential is cleared in three places: the stored key, the text box and
            ' LaActual's property.
            LaActual.DesarClau("DadFtpPassword", "")
            txtFtpPassword.Text = ""
            LaActual.FtpPassword = ""
            LaActual.DesarClau("DadFtpServidor", "")
            txtFtpServidor.Text = ""
            LaActual.FtpServidor = ""
            LaActual.DesarClau("DadFtpUser", "")
            txtFtpUser.Text = ""
            LaActual.FtpUser = ""
        End If
    End Sub

    Public Sub CarregarArchiuFTP(ByVal xLocal As String, ByVal xRemot As String, ByVal xHost As String, ByVal xUser As String, ByVal xPassword As String)

        Dim lpInfo As New FileInfo(xLocal)
        Dim lpURI As String
        Dim lpCliente As FtpWebRequest = Nothing
        Dim lpBuff As Byte()
        Dim lpLong As Integer
        Dim lpCpt As Int64
        Dim lpFs As FileStream
        Dim lpStream As Stream = Nothing
        Dim lpLectorsBytes As Integer

        lpURI = xHost & "/" & xRemot
        lpCliente = CType(WebRequest.Create(New Uri(lpURI)), FtpWebRequest)
        lpCliente.Credentials = New NetworkCredential(xUser, xPassword)
        ' KeepAlive False closes the control connection after this one request; Timeout is in
        ' milliseconds (20 seconds).
        lpCliente.KeepAlive = False
        lpCliente.Timeout = 20000
        ' Binary mode sends the bytes unchanged, which the .mdb and .zip files need.
        lpCliente.UseBinary = True
        lpCliente.Method = WebRequestMethods.Ftp.UploadFile
        lpCliente.ContentLength = lpInfo.Length     ' taille du fichier

        ' lecture par blocs de X kB
        lpLong = 2048
        ' ReDim sets the upper bound, so index 0 to 2047 gives a 2048-byte buffer.
        ReDim lpBuff(lpLong - 1)
        lpCpt = 0
        ' The file is opened before the Try, so a failure here goes to the caller without this
        ' method's message box.
        lpFs = lpInfo.OpenRead()
        Try
            ToolStripProcésEnCurs.Text = Trad("Connectant...{ES}Conectando...", "")
            StatusStrip1.Refresh()

            ' Getting the request stream is the point where the connection and login happen, so
            ' bad credentials or host fail here.
            lpStream = lpCliente.GetRequestStream

            ' lecture du fichier par morceaux, c'est plus fluide et ça permet d'afficher la progression
            lpLectorsBytes = lpFs.Read(lpBuff, 0, lpLong)

            Dim laFrase As String = Trad("Pujant  {ES}Subiendo  ", "")

            ' Read returns 0 only at end of file; e.g. a 5000-byte file is sent as 2048, 2048 and
            ' 904 bytes, and the label ends at "5 / 5" KB because "#,0" rounds 4.88.
            Do While lpLectorsBytes <> 0
                lpStream.Write(lpBuff, 0, lpLectorsBytes)
                lpCpt = lpCpt + lpLectorsBytes
                ToolStripProcésEnCurs.Text = laFrase & mFitxerLocalNom & "  a  " & txtFtpServidor.Text & "  " & Format(lpCpt / 1024, "#,0") & " / " & Format(lpInfo.Length / 1024, "#,0")
                lpLectorsBytes = lpFs.Read(lpBuff, 0, lpLong)
                StatusStrip1.Refresh()
            Loop

            ' Closing the request stream ends the data transfer; the Finally block closes both
            ' streams again, which also releases them when an error occurs.
            lpStream.Close()
            lpStream.Dispose()
            lpFs.Close()
            lpFs.Dispose()

        Catch ex As Exception
            MessageBox.Show("CarregarArchiuFTP" & fCR(1) & ex.Message, _
             "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The error is rethrown after the message, so btnContinuar_Click skips credential
            ' saving and the success message.
            Throw
        Finally
            If lpStream IsNot Nothing Then lpStream.Close()
            lpFs.Close()
        End Try

    End Sub
End Class
