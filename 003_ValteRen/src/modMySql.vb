' Reads and writes two MySQL tables, one for published program versions and one for licence
' consultation records. Each function builds its own connection from pbMySqlConnectionString,
' opens it, runs its queries and closes it. A Finally block disposes the connection whether or not
' an error occurred, so neither function keeps a connection open between calls. Neither function
' depends on the other having been called first.
Imports MySql.Data.MySqlClient

Module modMySql

    Public Function MySqlConsultarVersióDisponible() As String
        Dim Versió As String
        Dim SQLQuery As MySqlCommand
        Dim sSQL As String
        Dim MySqlConnection As MySqlConnection
        Dim res As Object

        ' Stays empty if the connection or query throws before a result arrives, so an empty
        ' return means an error and "0" means no available version.
        Versió = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Status text is shown in Catalan when pbIdiomaActual is "CA" and in Spanish
            ' otherwise.
            pbfrmMenúGeneral.ToolStripProcésEnCurs.Text = IIf(pbIdiomaActual = "CA", "Obrint connexió MySql", "Abriendo conexión MySQL")
            MySqlConnection = New MySqlConnection
            MySqlConnection.ConnectionString = pbMySqlConnectionString
            MySqlConnection.Open()

            pbfrmMenúGeneral.ToolStripProcésEnCurs.Text = IIf(pbIdiomaActual = "CA", "Cercant la versió disponible", "Buscando la versión disponible")

            sSQL = "Select Max(VerVersio) as MaxVerVersio From versions Where VerPrograma='GemWin' and VerDisponible=1"

            SQLQuery = New MySqlCommand(sSQL)
            SQLQuery.Connection = MySqlConnection
            res = SQLQuery.ExecuteScalar

            Versió = "0"
            ' MAX over zero matching rows yields DBNull, which leaves the value at "0".
            If Not IsNothing(res) AndAlso Not IsDBNull(res) Then Versió = res.ToString

            pbfrmMenúGeneral.ToolStripProcésEnCurs.Text = ""
            MySqlConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        Finally
            ' Disposal is in Finally so the connection is released even when Open or ExecuteScalar
            ' throws.
            If Not IsNothing(MySqlConnection) Then MySqlConnection.Dispose()
        End Try

        Return Versió
    End Function

    ''' <summary>
    ''' Looks up this machine's licence for company, user and the VALTEREN program, then records a
    ''' consultation with the public IP and current time.
    ''' </summary>
    Public Function MySqlGuardarDataConsultaActualitzacions() As Boolean
        Dim res As Boolean
        Dim MySqlConnection As MySqlConnection
        Dim sSQL As String
        Dim SQLQuery As MySqlCommand
        Dim esborrat As Integer
        Dim id As Object
        Dim ip As String
        Dim nomPC As String

        nomPC = Environment.MachineName

        res = False

        Try
            MySqlConnection = New MySqlConnection
            MySqlConnection.ConnectionString = pbMySqlConnectionString
            MySqlConnection.Open()

            sSQL = "SELECT LlicId FROM llicencies WHERE LlicEmpCodi= @empresa"
            sSQL = sSQL & " and LlicUsuari= @usuari"
            sSQL = sSQL & " and LlicNomPC= @nompc"
            sSQL = sSQL & " and LlicPrograma= @programa"

            SQLQuery = New MySqlCommand(sSQL)
            SQLQuery.Connection = MySqlConnection
            SQLQuery.Parameters.AddWithValue("@empresa", PbCodiEmpresa)
            SQLQuery.Parameters.AddWithValue("@usuari", PbUsuariGemWin)
            SQLQuery.Parameters.AddWithValue("@nompc", nomPC)
            SQLQuery.Parameters.AddWithValue("@programa", "VALTEREN")
            ' ExecuteScalar returns Nothing when no licence row matches, which skips the insert
            ' and leaves the result False.
            id = SQLQuery.ExecuteScalar

            If Not IsNothing(id) Then

                ip = zIpPublica()

                sSQL = "INSERT INTO Consultes (IdLlicencia, IP, UltDatConsulta) "
                sSQL = sSQL & "VALUES (@id, "
                sSQL = sSQL & "@ip, "
                sSQL = sSQL & "@data)"

                SQLQuery = New MySqlCommand(sSQL)
                SQLQuery.Connection = MySqlConnection
                SQLQuery.Parameters.AddWithValue("@id", id)
                SQLQuery.Parameters.AddWithValue("@ip", ip)
                SQLQuery.Parameters.AddWithValue("@data", Format$(Now(), "yyyy-MM-dd HH:mm:ss"))
                esborrat = SQLQuery.ExecuteNonQuery

                ' ExecuteNonQuery reports affected rows, so the result is True only when exactly
                ' one row was inserted.
                If (esborrat = 1) Then res = True
            End If

            MySqlConnection.Close()
        Catch ex As Exception
        Finally
            If Not IsNothing(MySqlConnection) Then MySqlConnection.Dispose()
        End Try

        Return res
    End Function

End Module
