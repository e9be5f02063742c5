''' <summary>
''' Test data put into the current accounting (LaActual) through the program's own classes, as the
''' chart of accounts and the entries jobs leave it.
''' </summary>
Public Module DadesProva

    ''' <summary>The account xCodi, and each missing account above it, with the description and NIF given.</summary>
    Public Sub CrearCompte(ByVal xCodi As String, Optional ByVal xDescripció As String = "", Optional ByVal xNif As String = "")
        Dim xC As New clsGwCompte
        For n As Integer = 0 To LaActual.NivellsQuants - 1
            If LaActual.Nivells(n) > Len(xCodi) Then Exit For
            Dim xNivell = Left(xCodi, LaActual.Nivells(n))
            xC.Carregar(LaActual, xNivell)
            If xC.ComCodi = "" Then
                xC.ComCodi = xNivell
                xC.ComDescripció = If(xNivell = xCodi AndAlso xDescripció <> "", xDescripció, "Compte " & xNivell)
                If xNivell = xCodi Then xC.ComNif = xNif
                Assert.True(xC.Crear())
            End If
        Next
    End Sub

    ''' <summary>
    ''' A new entry of date xData with one line per {account, "D"/"H", amount}, its accounts made if
    ''' missing, and its amounts added into the chart's balances as the entries job does.
    ''' </summary>
    Public Function CrearAssentament(ByVal xData As Date, ByVal xDescripció As String, ParamArray xLínies()() As Object) As clsGwAssentCap
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = xData
        xCap.AscDescripció = xDescripció
        Assert.True(xCap.CrearNouAssentCap())
        Dim n As Integer = 0
        For Each xL In xLínies
            CrearCompte(CStr(xL(0)))
            n += 1
            Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = n,
                .AsdCompte = CStr(xL(0)), .AsdDH = CStr(xL(1)), .AsdImport = CDbl(xL(2)), .AsdDescripció = xDescripció}
            Assert.True(xDet.CrearNouAssentDet())
            Assert.True(xDet.AcumularAssentament(1))
        Next
        Return xCap
    End Function

    ''' <summary>The value the report was given for parameter xNom.</summary>
    Public Function Paràmetre(ByVal xRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal xNom As String) As Object
        Dim xPar = xRpt.DataDefinition.ParameterFields.Single(Function(p) p.Name = xNom)
        Return CType(xPar.CurrentValues(0), CrystalDecisions.Shared.ParameterDiscreteValue).Value
    End Function

End Module
