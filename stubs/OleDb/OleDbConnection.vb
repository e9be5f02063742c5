' Stand-in for System.Data.OleDb over SQLite (Mono.Data.Sqlite): the connection and its transaction.
' Jet/Access files (.mdb, .GW) are SQLite files here. Connection strings keep their Jet form:
' Data Source=<file>; Mode=Read (opens read-only); Jet OLEDB:Database Password=<pw>.
'
' Conventions for the data files (shared with the schema scripts):
' - Database password: kept in the file header as PRAGMA user_version = JetPassword(pw), the first
'   four bytes of SHA-256(UTF-8 pw) as a little-endian Int32 with the top bit cleared (1 if that
'   gives 0); 0 = no password. A file with a password refuses any other password, as Jet does;
'   a file without one opens with any. Schema scripts leave user_version at 0 (no password) and
'   JRO.JetEngine.CompactDatabase sets or removes it.
' - PRAGMA application_id is this replacement's mark that the file's indexes were built with its
'   NOCASE (Jet's case- and accent-insensitive compare); a file without the mark is reindexed
'   once when first opened. Scripts leave it at 0.
' - Yes/No columns: declare BIT (read back as Boolean), stored -1/0. Dates: DATETIME, stored as
'   text 'yyyy-MM-dd HH:mm:ss'. Text: TEXT COLLATE NOCASE. Autonumber: INTEGER PRIMARY KEY
'   AUTOINCREMENT. Numbers: DOUBLE or INTEGER (Mono.Data.Sqlite reads REAL as Single).
Imports System.Data.Common
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private Const JetMark As Integer = &H4A455431
        Private mConnectionString As String = ""
        Private mInner As SqliteConnection
        Private mPath As String = ""
        Friend Wrote As Boolean
        ' The readers still open on the connection, closed with it.
        Friend ReadOnly Readers As New List(Of OleDbDataReader)
        ' The declared type of each column a command has written text to ("T.c").
        Friend ReadOnly ColumnTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            mConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(value As String)
                mConnectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(mInner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return mPath
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return mInner
            End Get
        End Property

        Public Overrides Sub Open()
            If mInner IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim keys = Parse(mConnectionString)
            Dim pwd As String = Nothing
            keys.TryGetValue("jet oledb:database password", pwd)
            Dim mode As String = Nothing
            keys.TryGetValue("mode", mode)
            Dim ro = If(mode, "").ToLowerInvariant().StartsWith("read")
            mInner = OpenFile(keys, pwd, Not ro, mPath)
            If ro Then Exec(mInner, "PRAGMA query_only=1")
            Wrote = False
            ColumnTypes.Clear()
        End Sub

        Public Overrides Sub Close()
            If mInner Is Nothing Then Return
            For Each r In Readers.ToArray() : r.Release() : Next
            Try
                ' Keep the main file up to date, so that copying it (File.Copy) copies the data, and
                ' empty the WAL: a file put in its place (File.Move, Rename) must not read it back.
                If Wrote Then Exec(mInner, "PRAGMA busy_timeout=0") : Exec(mInner, "PRAGMA wal_checkpoint(TRUNCATE)")
            Catch
            End Try
            mInner.Dispose()
            mInner = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return New OleDbTransaction(Me, mInner.BeginTransaction(isolationLevel))
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        ' "Tables" lists the user tables (TABLE_NAME in column 2), as the OLE DB schema rowset does.
        Public Overrides Function GetSchema(collectionName As String, restrictionValues() As String) As DataTable
            If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then Return mInner.GetSchema(collectionName, restrictionValues)
            Dim dt As New DataTable("Tables")
            For Each c In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(c, GetType(String))
            Next
            Dim want As String = Nothing
            If restrictionValues IsNot Nothing AndAlso restrictionValues.Length > 3 Then want = restrictionValues(3)
            Using c = mInner.CreateCommand()
                c.CommandText = "SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name"
                Using r = c.ExecuteReader()
                    While r.Read()
                        If want Is Nothing OrElse String.Equals(want, "TABLE", StringComparison.OrdinalIgnoreCase) Then
                            dt.Rows.Add(Nothing, Nothing, r.GetString(0), "TABLE")
                        End If
                    End While
                End Using
            End Using
            Return dt
        End Function

        Public Overrides Function GetSchema(collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function

        ' ------------------------------------------------------------------ shared with JRO
        Friend Shared Function Parse(cs As String) As Dictionary(Of String, String)
            Dim r As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part In cs.Split(";"c)
                Dim k = part.IndexOf("="c)
                If k < 0 Then Continue For
                Dim v = part.Substring(k + 1).Trim()
                If v.Length >= 2 AndAlso ((v.StartsWith("'") AndAlso v.EndsWith("'")) OrElse (v.StartsWith("""") AndAlso v.EndsWith(""""))) Then v = v.Substring(1, v.Length - 2)
                r(part.Substring(0, k).Trim()) = v
            Next
            Return r
        End Function

        Friend Shared Function FilePath(keys As Dictionary(Of String, String)) As String
            Dim p As String = Nothing
            If Not keys.TryGetValue("data source", p) Then p = ""
            If Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
            Return p
        End Function

        Friend Shared Function JetPassword(pwd As String) As Integer
            If String.IsNullOrEmpty(pwd) Then Return 0
            Using sha = SHA256.Create()
                Dim h = BitConverter.ToInt32(sha.ComputeHash(Encoding.UTF8.GetBytes(pwd)), 0) And &H7FFFFFFF
                Return If(h = 0, 1, h)
            End Using
        End Function

        Friend Shared Function Scalar(c As SqliteConnection, sql As String) As Object
            Using cmd = c.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Friend Shared Sub Exec(c As SqliteConnection, sql As String)
            Using cmd = c.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ' Opens an existing file after checking its password, as Jet does.
        Friend Shared Function OpenFile(keys As Dictionary(Of String, String), pwd As String, writable As Boolean, ByRef file As String) As SqliteConnection
            file = FilePath(keys)
            If Not IO.File.Exists(file) Then Throw New Exception("Could not find file '" & file & "'.")
            Dim c As New SqliteConnection("Data Source=" & file & ";Version=3;Pooling=False;Journal Mode=Default;Default Timeout=15")
            c.Open()
            Try
                JetSql.BindFunctions(c)
                Exec(c, "PRAGMA busy_timeout=15000")
                Dim stored = CInt(Scalar(c, "PRAGMA user_version"))
                If stored <> 0 AndAlso stored <> JetPassword(pwd) Then Throw New Exception("Not a valid password.")
                Try
                    ' WAL lets a reader stay open while another connection writes.
                    If CStr(Scalar(c, "PRAGMA journal_mode")) <> "wal" Then Exec(c, "PRAGMA journal_mode=WAL")
                    Exec(c, "PRAGMA synchronous=NORMAL")
                    If CInt(Scalar(c, "PRAGMA application_id")) <> JetMark Then
                        Exec(c, "REINDEX")
                        Exec(c, "PRAGMA application_id=" & JetMark)
                    End If
                Catch ex As SqliteException When Not writable
                End Try
            Catch
                c.Dispose()
                Throw
            End Try
            Return c
        End Function
    End Class

    ' SQLite's transaction on the connection's file; one left open is rolled back when the
    ' connection closes, as Jet does.
    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly mConn As OleDbConnection
        Private ReadOnly mInner As DbTransaction

        Friend Sub New(connection As OleDbConnection, inner As DbTransaction)
            mConn = connection
            mInner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return mConn
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return mInner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            mInner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            mInner.Rollback()
        End Sub
    End Class

End Namespace
