' Stand-in for the WMI registry provider (winmgmts:...\root\default:StdRegProv), which Mono has no COM for.
' Compiled into the program, its GetObject is found before Microsoft.VisualBasic's, so the start-up
' component check runs as written; EnumKey reads the registry through Mono's own registry emulation.
Imports Microsoft.Win32

Public Module WmiGetObject

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) _
           AndAlso PathName.EndsWith(":StdRegProv", StringComparison.OrdinalIgnoreCase) Then
            Return New StdRegProv
        End If
        Return Interaction.GetObject(PathName, [Class])
    End Function

    Public Class StdRegProv

        ' Returns 0 with the names of the subkeys, or 2 when the key does not exist, as the provider does.
        Public Function EnumKey(hDefKey As Object, sSubKeyName As String, ByRef sNames As Object) As Integer
            Dim xBase As RegistryKey = Nothing
            Select Case CLng(hDefKey) And &HFFFFFFFFL
                Case &H80000000L : xBase = Registry.ClassesRoot
                Case &H80000001L : xBase = Registry.CurrentUser
                Case &H80000002L : xBase = Registry.LocalMachine
                Case &H80000003L : xBase = Registry.Users
                Case Else : Return 2
            End Select
            Using xKey = xBase.OpenSubKey(sSubKeyName)
                If xKey Is Nothing Then sNames = Nothing : Return 2
                sNames = xKey.GetSubKeyNames()
            End Using
            Return 0
        End Function

    End Class

End Module
