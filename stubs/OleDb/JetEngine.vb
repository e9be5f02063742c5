' Stand-in for JRO.JetEngine (Jet Replication Objects) over SQLite: CompactDatabase copies a
' database file compacted (VACUUM INTO) and sets, keeps or removes its password, following the
' convention written at the top of OleDbConnection.vb.
Imports System.Data.OleDb

Namespace Global.JRO

    Public Class JetEngine

        Public Sub CompactDatabase(SourceConnection As String, Destconnection As String)
            Dim src = OleDbConnection.Parse(SourceConnection)
            Dim dst = OleDbConnection.Parse(Destconnection)
            Dim pwd As String = Nothing, newPwd As String = Nothing, file As String = Nothing
            src.TryGetValue("jet oledb:database password", pwd)
            dst.TryGetValue("jet oledb:database password", newPwd)
            Dim target = OleDbConnection.FilePath(dst)
            If IO.File.Exists(target) Then Throw New Exception("Database '" & target & "' already exists.")
            Using c = OleDbConnection.OpenFile(src, pwd, False, file)
                OleDbConnection.Exec(c, "VACUUM INTO '" & target.Replace("'", "''") & "'")
            End Using
            Using c = OleDbConnection.OpenFile(dst, pwd, True, file)
                OleDbConnection.Exec(c, "PRAGMA user_version=" & OleDbConnection.JetPassword(newPwd))
            End Using
        End Sub

    End Class

End Namespace
