Imports MySql.Data.MySqlClient

Public Class clsMySqlEmpresa

    Public EmpCodi As String = ""
    Public EmpNom As String = ""
    Public EmpActiu As Boolean
    Public EmpActualitzable As Boolean
    Public EmpCostos As Boolean
    Public EmpCartera As Boolean
    Public EmpAmortitzacions As Boolean
    Public EmpSII As Boolean

    ' Carrega l'empresa xCodi de la taula empreses; si no hi és, EmpCodi queda buit.
    Public Sub Carregar(ByVal xConn As MySqlConnection, ByVal xCodi As String)
        ' All fields are reset first, so a code with no row leaves the object empty instead of
        ' holding the previous company.
        EmpCodi = "" : EmpNom = ""
        EmpActiu = False : EmpActualitzable = False
        EmpCostos = False : EmpCartera = False : EmpAmortitzacions = False : EmpSII = False

        Dim lCmd As New MySqlCommand("SELECT * FROM empreses WHERE EmpCodi=@EmpCodi", xConn)
        lCmd.Parameters.AddWithValue("@EmpCodi", xCodi)
        ' Only the first matching row is read.
        Using lRd As MySqlDataReader = lCmd.ExecuteReader()
            If lRd.Read() Then
                ' Appending "" turns a DBNull column into an empty string.
                EmpCodi = lRd("EmpCodi") & ""
                EmpNom = lRd("EmpNom") & ""
                ' CBool converts the stored value, and a DBNull here would throw instead of giving
                ' False.
                EmpActiu = CBool(lRd("EmpActiu"))
                EmpActualitzable = CBool(lRd("EmpActualitzable"))
                EmpCostos = CBool(lRd("EmpCostos"))
                EmpCartera = CBool(lRd("EmpCartera"))
                EmpAmortitzacions = CBool(lRd("EmpAmortitzacions"))
                EmpSII = CBool(lRd("EmpSII"))
            End If
        End Using
    End Sub

End Class
