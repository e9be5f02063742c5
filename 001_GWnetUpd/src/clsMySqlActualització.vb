Imports MySql.Data.MySqlClient

' Un registre del diari d'actualitzacions (taula actualitzacions).
Public Class clsMySqlActualització

    ''' <summary>
    ''' Every field is text, and each one is bound as a string parameter. ActDataHora holds the
    ''' MySQL text form yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Public ActDataHora As String = ""
    Public ActActualitzador As String = ""
    Public ActActualitzadorVersio As String = ""
    Public ActEmpCodi As String = ""
    Public ActLlicUsuari As String = ""
    Public ActPrograma As String = ""
    Public ActVersioAnt As String = ""
    Public ActVersioDesc As String = ""
    Public ActResultat As String = ""
    Public ActObservacions As String = ""
    Public ActWinPc As String = ""
    Public ActWinUser As String = ""

    ''' <summary>
    ''' The INSERT, the UPDATE and the parameter binding all share this list. Each name must match a
    ''' public field exactly, because zParàmetres reads values by name. The ", " separator is what
    ''' Replace and Split cut on.
    ''' </summary>
    Private Const mCamps As String = "ActDataHora, ActActualitzador, ActActualitzadorVersio, ActEmpCodi, ActLlicUsuari, ActPrograma, ActVersioAnt, ActVersioDesc, ActResultat, ActObservacions, ActWinPc, ActWinUser"

    Public Sub Buidar()
        ' Clearing stamps the current time instead of leaving the date empty.
        ActDataHora = modFuncions.aMySqlDateTime(Now())
        ActActualitzador = "" : ActActualitzadorVersio = "" : ActEmpCodi = "" : ActLlicUsuari = ""
        ActPrograma = "" : ActVersioAnt = "" : ActVersioDesc = "" : ActResultat = ""
        ActObservacions = "" : ActWinPc = "" : ActWinUser = ""
    End Sub

    ' Afegeix el registre i en retorna l'Id; 0 si no s'ha pogut afegir.
    Public Function CrearNouRegistre(ByVal xConn As MySqlConnection) As Long
        Try
            If ActDataHora = "" Then ActDataHora = modFuncions.aMySqlDateTime(Now())
            ' Replace turns "A, B" into "A, @B", and the leading "@" completes it to "@A, @B", so
            ' placeholders line up with columns.
            Dim lCmd As New MySqlCommand("INSERT INTO actualitzacions (" & mCamps & ") VALUES (@" & Replace(mCamps, ", ", ", @") & ")", xConn)
            zParàmetres(lCmd)
            lCmd.ExecuteNonQuery()
            Return lCmd.LastInsertedId
        Catch ex As Exception
            ' The exception is swallowed, so 0 is the only failure signal.
            Return 0
        End Try
    End Function

    Public Sub Desar(ByVal xId As Long, ByVal xConn As MySqlConnection)
        Dim lSet As String = ""
        ' This builds "ActDataHora=@ActDataHora, ActActualitzador=@ActActualitzador, ..." with no
        ' leading comma.
        For Each lCamp In Split(mCamps, ", ")
            lSet &= IIf(lSet = "", "", ", ") & lCamp & "=@" & lCamp
        Next
        ' There is no Try here, so errors from the UPDATE reach the caller.
        Dim lCmd As New MySqlCommand("UPDATE actualitzacions SET " & lSet & " WHERE ActId=@ActId", xConn)
        zParàmetres(lCmd)
        lCmd.Parameters.AddWithValue("@ActId", xId)
        lCmd.ExecuteNonQuery()
    End Sub

    Private Sub zParàmetres(ByVal xCmd As MySqlCommand)
        For Each lCamp In Split(mCamps, ", ")
            ' CallByName reads the field named lCamp through late binding, and CStr makes it text.
            xCmd.Parameters.AddWithValue("@" & lCamp, CStr(CallByName(Me, lCamp, CallType.Get)))
        Next
    End Sub

End Class
