' Stand-in for the Outlook mail program (Microsoft.Office.Interop.Outlook), with the members that
' frmCopiarEnziparEnviar calls. Nothing is sent: Display writes the mail (recipients, subject, body,
' attachments) as an unsent .eml file into the folder named by the setting
' GetSetting("ValteRen", "Outlook", "CarpetaCorreu"), by default <temp>/ValteRen-Outlook.
Imports System.Text

Namespace Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    <System.Runtime.InteropServices.ProgId("Outlook.Application")>
    Public Class Application
        Public Function CreateItem(ItemType As OlItemType) As Object
            Return New MailItem
        End Function
    End Class

    Public Class MailItem
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New Attachments

        ' Writes the mail as <folder>/<date_time>.eml and returns; the user opens it to finish and send.
        Public Sub Display(Optional Modal As Object = Nothing)
            Dim carpeta = GetSetting("ValteRen", "Outlook", "CarpetaCorreu", Path.Combine(Path.GetTempPath(), "ValteRen-Outlook"))
            Directory.CreateDirectory(carpeta)
            Dim límit = "----=_" & Guid.NewGuid.ToString("N")
            Dim sb As New StringBuilder
            sb.Append("X-Unsent: 1" & vbCrLf & "To: " & vbCrLf)
            sb.Append("Subject: " & If(Subject = "", "", "=?utf-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(Subject)) & "?=") & vbCrLf)
            sb.Append("Date: " & DateTime.Now.ToString("ddd, dd MMM yyyy HH:mm:ss zz00", Globalization.CultureInfo.InvariantCulture) & vbCrLf)
            sb.Append("MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/mixed; boundary=""" & límit & """" & vbCrLf & vbCrLf)
            sb.Append("--" & límit & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf)
            sb.Append(Convert.ToBase64String(Encoding.UTF8.GetBytes(Body), Base64FormattingOptions.InsertLineBreaks) & vbCrLf)
            For Each adjunt In Attachments.mArxius
                sb.Append("--" & límit & vbCrLf & "Content-Type: application/octet-stream; name=""" & Path.GetFileName(adjunt) & """" & vbCrLf)
                sb.Append("Content-Transfer-Encoding: base64" & vbCrLf & "Content-Disposition: attachment; filename=""" & Path.GetFileName(adjunt) & """" & vbCrLf & vbCrLf)
                sb.Append(Convert.ToBase64String(File.ReadAllBytes(adjunt), Base64FormattingOptions.InsertLineBreaks) & vbCrLf)
            Next
            sb.Append("--" & límit & "--" & vbCrLf)
            File.WriteAllText(Path.Combine(carpeta, Format(Now, "yyyyMMdd_HHmmss_fff") & ".eml"), sb.ToString, New UTF8Encoding(False))
        End Sub
    End Class

    Public Class Attachments
        Friend mArxius As New List(Of String)

        ' Source: the path of the file to attach; the other arguments are accepted and ignored.
        Public Sub Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing, Optional DisplayName As Object = Nothing)
            If Not File.Exists(CStr(Source)) Then Throw New FileNotFoundException(CStr(Source))
            mArxius.Add(CStr(Source))
        End Sub
    End Class

End Namespace
