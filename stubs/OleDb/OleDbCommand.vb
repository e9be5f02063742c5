' Stand-in for System.Data.OleDb over SQLite (Mono.Data.Sqlite): command, parameters and reader.
' The command translates its Jet SQL (JetSql.vb) and binds its parameters by position, whatever
' their names, as Jet does. A text written to a column declared DATETIME is stored as the date it
' reads as (JetSql.DateFormat), as Jet converts it; text that is no date stays as it came.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Linq
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private mText As String = ""
        Private mConn As OleDbConnection
        Private mTrans As DbTransaction
        Private ReadOnly mParams As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            mText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            mText = cmdText
            mConn = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            mText = cmdText
            mConn = connection
            mTrans = transaction
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return mConn
            End Get
            Set(value As OleDbConnection)
                mConn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mConn
            End Get
            Set(value As DbConnection)
                mConn = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mParams
            End Get
        End Property

        ''' <summary>
        ''' Make never reads the transaction stored here, so every command runs in whatever SQLite
        ''' transaction the connection has open. The real OleDbCommand throws
        ''' InvalidOperationException when its connection has a pending transaction and the command
        ''' was given none.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return mTrans
            End Get
            Set(value As DbTransaction)
                mTrans = value
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' Make never reads CommandType, so each command runs as Jet SQL text, while the real class
        ''' runs a StoredProcedure or TableDirect command differently.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        ''' <summary>
        ''' Does nothing in this stub, while the real Cancel asks the provider to stop a running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub. The real Prepare has the provider compile the command and
        ''' throws when the connection is not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ' The SQLite command for the translated text, with the files it reaches attached.
        Private Function Make(ByRef plan As JetPlan) As SqliteCommand
            If mConn Is Nothing OrElse mConn.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open connection; the connection's current state is closed.")
            End If
            plan = JetSql.Translate(mText)
            Dim c = mConn.Inner.CreateCommand()
            c.CommandText = plan.Sql
            If plan.KeyTable IsNot Nothing Then c.CommandText = plan.Sql.Replace("jet_rowid", JetSql.RowKey(mConn.Inner, plan.KeyTable))
            For Each a In plan.Attach
                Dim keys As New Dictionary(Of String, String) From {{"data source", a(1)}}
                Dim file = OleDbConnection.FilePath(keys)
                ' A missing file or a wrong password here arrives as System.Exception, and
                ' SQLite's own errors as SqliteException. The real provider throws OleDbException,
                ' so a Catch for OleDbException does not see these.
                If Not IO.File.Exists(file) Then Throw New Exception("Could not find file '" & file & "'.")
                ' The connection's own file is its main database, also under its transaction.
                If IO.Path.GetFullPath(file) = IO.Path.GetFullPath(mConn.DataSource) Then
                    c.CommandText = c.CommandText.Replace(a(0) & ".", "main.")
                    Continue For
                End If
                ' In a transaction SQLite keeps a file a command used attached; a later command reuses it.
                Dim used = CStr(OleDbConnection.Scalar(mConn.Inner, "SELECT file FROM pragma_database_list WHERE name = '" & a(0) & "'"))
                If used <> IO.Path.GetFullPath(file) Then
                    If used <> "" Then OleDbConnection.Exec(mConn.Inner, "DETACH DATABASE " & a(0))
                    OleDbConnection.Exec(mConn.Inner, "ATTACH DATABASE '" & file.Replace("'", "''") & "' AS " & a(0))
                End If
                Dim stored = CInt(OleDbConnection.Scalar(mConn.Inner, "PRAGMA " & a(0) & ".user_version"))
                If stored <> 0 AndAlso stored <> OleDbConnection.JetPassword(a(2)) Then
                    Detach(plan)
                    Throw New Exception("Not a valid password.")
                End If
            Next
            For Each k In plan.ParamMap
                ' A placeholder beyond the parameters added is bound with Nothing through ToDb.
                ' Jet instead refuses the command because no value was given for a required
                ' parameter.
                Dim v = JetSql.ToDb(If(k < 0, plan.Literals(-k - 1), If(k < mParams.Count, mParams(k).Value, Nothing)))
                Dim col As String() = Nothing
                If TypeOf v Is String AndAlso plan.Targets.TryGetValue(k, col) AndAlso DateColumn(col) Then v = JetSql.ToDb(If(JetSql.ToDate(v), v))
                c.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            If Not plan.Sql.StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then mConn.Wrote = True
            Return c
        End Function

        ' Whether the column {table, column} is declared DATETIME; the connection keeps what it read
        ' for its own tables (those of an attached file are named jetdbN.T).
        Private Function DateColumn(col As String()) As Boolean
            Dim type As String = Nothing
            If Not mConn.ColumnTypes.TryGetValue(col(0) & "." & col(1), type) Then
                Dim dot = col(0).LastIndexOf("."c)
                Using c = mConn.Inner.CreateCommand()
                    c.CommandText = "PRAGMA " & col(0).Substring(0, dot + 1) & "table_info([" & col(0).Substring(dot + 1).Trim("["c, "]"c) & "])"
                    Using r = c.ExecuteReader()
                        While r.Read()
                            If String.Equals(CStr(r("name")), col(1), StringComparison.OrdinalIgnoreCase) Then type = CStr(r("type"))
                        End While
                    End Using
                End Using
                If dot < 0 AndAlso type IsNot Nothing Then mConn.ColumnTypes(col(0) & "." & col(1)) = type
            End If
            Return String.Equals(type, "DATETIME", StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Sub Detach(plan As JetPlan)
            For Each a In plan.Attach
                Try
                    OleDbConnection.Exec(mConn.Inner, "DETACH DATABASE " & a(0))
                Catch
                End Try
            Next
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim plan As JetPlan = Nothing
            Using c = Make(plan)
                Try
                    Return c.ExecuteNonQuery()
                Finally
                    Detach(plan)
                End Try
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Dim plan As JetPlan = Nothing
            Using c = Make(plan)
                Try
                    Dim v = c.ExecuteScalar()
                    If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                    Return v
                Finally
                    Detach(plan)
                End Try
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim plan As JetPlan = Nothing
            Dim c = Make(plan)
            Try
                Return New OleDbDataReader(c.ExecuteReader(behavior And Not CommandBehavior.CloseConnection), c, plan, Me, behavior)
            Catch
                c.Dispose()
                Detach(plan)
                Throw
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public Enum OleDbType
        VarWChar = 202
    End Enum

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        ''' <summary>
        ''' OleDbType and DbType are kept apart here, while the real OleDbParameter sets each from
        ''' the other. Make binds only Value, so neither type, nor Size, nor Direction changes what
        ''' is sent.
        ''' </summary>
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Overrides Property DbType As DbType = DbType.Object
        ''' <summary>
        ''' An Output or ReturnValue parameter never gets a value back in this stub, unlike the real
        ''' class.
        ''' </summary>
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Size As Integer
        Public Overrides Property Value As Object

        ''' <summary>
        ''' Resets only DbType; the real ResetDbType resets the shared type, so OleDbType goes back
        ''' too.
        ''' </summary>
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Function Add(parameterName As String, dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, dataType))
        End Function

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            ' A Nothing parameter is added here as it comes, where the real collection throws
            ' ArgumentNullException.
            mList.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            mList.Add(DirectCast(value, OleDbParameter))
            Return mList.Count - 1
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return mList(index)
            End Get
            Set(value As OleDbParameter)
                mList(index) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mList
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub

        Public Overrides Sub Clear()
            mList.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return mList.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(mList, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mList.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return mList(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            ' An unknown name makes IndexOf give -1, so List throws ArgumentOutOfRangeException
            ' here, where the real collection throws IndexOutOfRangeException.
            Return mList(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return mList.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return mList.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            mList.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            mList.Remove(TryCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            mList.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            mList.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            mList(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            mList(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub
    End Class

    Public Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly mR As SqliteDataReader
        Private ReadOnly mSql As SqliteCommand
        Private ReadOnly mPlan As JetPlan
        Private ReadOnly mCmd As OleDbCommand
        Private ReadOnly mConn As OleDbConnection
        Private ReadOnly mBehavior As CommandBehavior
        Private mNames As String()
        Private mTypes As Type()

        Friend Sub New(r As SqliteDataReader, sql As SqliteCommand, plan As JetPlan, cmd As OleDbCommand, behavior As CommandBehavior)
            mR = r : mSql = sql : mPlan = plan : mCmd = cmd : mConn = cmd.Connection : mBehavior = behavior
            mConn.Readers.Add(Me)
        End Sub

        ' Column names, with Jet's "<alias>.<column>" for a name the result holds twice.
        Private ReadOnly Property Names As String()
            Get
                If mNames Is Nothing Then
                    Dim n(mR.FieldCount - 1) As String
                    For k = 0 To n.Length - 1 : n(k) = mR.GetName(k) : Next
                    If n.Distinct(StringComparer.OrdinalIgnoreCase).Count() < n.Length Then
                        Try
                            n = JetSql.JetNames(mPlan, n, mCmd.Connection.Inner)
                        Catch
                        End Try
                    End If
                    mNames = n
                End If
                Return mNames
            End Get
        End Property

        Public Overrides Sub Close()
            If mR.IsClosed Then Return
            Release()
            If (mBehavior And CommandBehavior.CloseConnection) <> 0 Then mConn.Close()
        End Sub

        ' Frees the SQLite statement here, at the latest when the connection closes: one left to the
        ' finalizer thread, while its connection works on, now and then corrupted the heap.
        Friend Sub Release()
            If mR.IsClosed Then Return
            mR.Close()
            mSql.Dispose()
            mCmd.Detach(mPlan)
            mConn.Readers.Remove(Me)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function GetName(ordinal As Integer) As String
            Return Names(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim k = Array.FindIndex(Names, Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase))
            If k < 0 Then Throw New IndexOutOfRangeException(name)
            Return k
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim t = mR.GetSchemaTable()
            If t IsNot Nothing Then
                For k = 0 To Math.Min(t.Rows.Count, Names.Length) - 1 : t.Rows(k)("ColumnName") = Names(k) : Next
            End If
            Return t
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mR.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mR.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mR.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mR.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mR.RecordsAffected
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return mR.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mR.NextResult()
        End Function

        ' Jet's types: an INTEGER column is a Long (Int32), a REAL column a Single (as in Jet SQL);
        ' Mono.Data.Sqlite types a computed column after its first value (0 makes it Int64, 1.5 a
        ' Single): it is read as Double.
        Public Overrides Function GetValue(ordinal As Integer) As Object
            If mR.IsDBNull(ordinal) Then Return DBNull.Value
            Dim v As Object
            Try
                v = mR.GetValue(ordinal)
            Catch ex As FormatException
                ' A date written as text in another format: Jet would have stored the date it reads.
                v = If(JetSql.ToDate(mR.GetString(ordinal)), CObj(mR.GetString(ordinal)))
            End Try
            Dim t = GetFieldType(ordinal)
            If t Is GetType(Double) AndAlso (TypeOf v Is Single OrElse TypeOf v Is Long) Then Return mR.GetDouble(ordinal)
            If t Is GetType(Integer) AndAlso TypeOf v Is Long Then Return CInt(v)
            Return v
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For k = 0 To n - 1 : values(k) = GetValue(k) : Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return mR.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            If mTypes Is Nothing Then
                ReDim mTypes(mR.FieldCount - 1)
                For k = 0 To mTypes.Length - 1
                    mTypes(k) = mR.GetFieldType(k)
                    If (mTypes(k) Is GetType(Single) AndAlso Not String.Equals(mR.GetDataTypeName(k), "REAL", StringComparison.OrdinalIgnoreCase)) OrElse (mTypes(k) Is GetType(Long) AndAlso mR.GetDataTypeName(k) = "") Then mTypes(k) = GetType(Double)
                    If mTypes(k) Is GetType(Long) Then mTypes(k) = GetType(Integer)
                Next
            End If
            Return mTypes(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return mR.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return mR.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return mR.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(JetSql.ToDate(GetValue(ordinal)))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return mR.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me, (mBehavior And CommandBehavior.CloseConnection) <> 0)
        End Function
    End Class

End Namespace
