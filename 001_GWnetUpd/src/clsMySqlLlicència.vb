Imports MySql.Data.MySqlClient

Public Class clsMySqlLlicència

    ''' <summary>
    ''' LlicId stays 0 when no licence matches.
    ''' </summary>
    Public LlicId As Integer
    Public LlicPotActualitzar As Boolean
    Public LlicNet As String = ""
    Public LlicUltVersio As String = ""

    ' Carrega la llicència de l'empresa, l'usuari i el PC; si no n'hi ha, LlicId queda a 0.
    Public Sub Carregar(ByVal xConn As MySqlConnection, ByVal xEmpresa As String, ByVal xUsuari As String, ByVal xNomPC As String)
        ' The reset comes first, so a lookup that finds nothing leaves no values from an earlier
        ' load.
        LlicId = 0 : LlicPotActualitzar = False : LlicNet = "" : LlicUltVersio = ""

        ' A licence matches only when company, user and PC name all agree.
        Dim lCmd As New MySqlCommand("SELECT * FROM llicencies WHERE LlicEmpCodi=@Empresa and LlicUsuari=@Usuari and LlicNomPC=@NomPC", xConn)
        lCmd.Parameters.AddWithValue("@Empresa", xEmpresa)
        lCmd.Parameters.AddWithValue("@Usuari", xUsuari)
        lCmd.Parameters.AddWithValue("@NomPC", xNomPC)
        Using lRd As MySqlDataReader = lCmd.ExecuteReader()
            If lRd.Read() Then
                ' The reader value is converted implicitly to Integer.
                LlicId = lRd("LlicId")
                LlicPotActualitzar = CBool(lRd("LlicPotActualitzar"))
                LlicNet = lRd("LlicNet") & ""
                LlicUltVersio = lRd("LlicUltVersio") & ""
            End If
        End Using
    End Sub

    ' Desa LlicUltVersio, la darrera versió instal·lada, a la llicència de l'empresa i l'usuari.
    Public Sub ActualitzarVersio(ByVal xEmpresa As String, ByVal xUsuari As String, ByVal xConn As MySqlConnection)
        ' Unlike Carregar, this does not filter by PC, so every licence row of that company and
        ' user receives the version.
        Dim lCmd As New MySqlCommand("UPDATE llicencies SET LlicUltVersio=@Versio WHERE LlicEmpCodi=@Empresa and LlicUsuari=@Usuari", xConn)
        ' The value written is the current LlicUltVersio field, so it has to be set before the
        ' call.
        lCmd.Parameters.AddWithValue("@Versio", LlicUltVersio)
        lCmd.Parameters.AddWithValue("@Empresa", xEmpresa)
        lCmd.Parameters.AddWithValue("@Usuari", xUsuari)
        lCmd.ExecuteNonQuery()
    End Sub

End Class
