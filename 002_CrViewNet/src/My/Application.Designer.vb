' Start-up glue missing from the sources: the program starts on the form frmCrViewer (its default
' instance, which modCrViewNet.Main fills), whose Load runs modCrViewNet.Main.
Namespace My
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CrViewNet.My.Forms.frmCrViewer
        End Sub
    End Class
End Namespace
