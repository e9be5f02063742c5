Module modFuncions

    ' Una data en el format de text de MySQL, p.ex. 2025-01-31 18:05:09.
    Public Function aMySqlDateTime(ByVal xData As Date) As String
        Return Format(xData, "yyyy-MM-dd HH:mm:ss")
    End Function

End Module
