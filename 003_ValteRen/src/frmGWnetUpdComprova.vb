''' <summary>
''' Offers a download link picked by mOpcioLink, opens it with the system and closes; on closing, a
''' ticked ChkInstalat records a manual install setting. Load reads mOpcioLink and mTraduir, so the
''' caller sets them before showing the form.
''' </summary>
Public Class frmGWnetUpdComprova
    Public mOpcioLink As Integer
    Public mTraduir As Boolean

    Private Sub frmGWnetUpdComprova_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.CenterToScreen()
        If mTraduir Then
            ' Catalan skips translation; other languages pass the form and its direct child
            ' controls that carry a Tag through Trad.
            If pbIdiomaActual = "CA" Then
            Else
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

                For Each c In Me.Controls
                    If c.tag <> "" Then
                        c.text = Trad(c.tag, c.text, False)
                    End If
                Next
            End If
        End If

        If mOpcioLink = 1 Then ChkInstalat.Visible = True

    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True

        ' Any value other than 0, 1 or 2 opens nothing, but the form still closes.
        Select Case mOpcioLink
            Case 0
                'connector mysql
                ObrirAmbElSistema("http://www.descarregues.example/downloads/mysql-connector-net-9.0.0.msi")
            Case 1
                'crystal
                ObrirAmbElSistema("http://www.descarregues.example/downloads/CRRuntime_32bit_13_0_29.msi")
            Case 2
                'framework
                ObrirAmbElSistema("http://www.descarregues.example/downloads/Framework.msi")
        End Select

        Me.Close()
    End Sub

    Private Sub frmGWnetUpdComprova_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including after the link; an unticked box writes nothing, so an
        ' earlier "SI" stays.
        If ChkInstalat.Checked Then
            SaveSetting(Application.ProductName, "Settings", "CrystalReportsInstalatManual", "SI")
        End If
    End Sub
End Class
