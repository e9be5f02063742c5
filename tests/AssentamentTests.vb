''' <summary>
''' A line of an entry entered in frmAssentamentEdit as frmAssentamentFitxa's "new line" opens it: the
''' line exists empty, the editor gets the entry and the line's id.
''' </summary>
<Collection("Programa")>
Public Class AssentamentTests

    Public Sub New()
        MenúGeneral()
        NovaComptabilitat()
        MsgBoxes.Vigilar()
    End Sub

    ' An entry whose line 1 is 629000001 debit 100 (document F-1), and a new empty line 2.
    Private Shared Function zNovaLínia(ByRef xCap As clsGwAssentCap) As Long
        CrearCompte("629000001")
        CrearCompte("572000001")
        xCap = New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici.AddDays(9)
        Assert.True(xCap.CrearNouAssentCap())
        Dim x1 As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 1,
            .AsdCompte = "629000001", .AsdDH = "D", .AsdImport = 100, .AsdControl = "F-1", .AsdDescripció = "Material"}
        Assert.True(x1.CrearNouAssentDet())
        Dim x2 As New clsGwAssentDet
        x2.Buidar()
        x2.AsdIdCap = xCap.AscIdCap
        x2.AsdLínia = 2
        x2.clsAssentCap = xCap
        pbTriat = 0
        x2.CrearNouAssentDet(Nothing)
        Return CLng(pbTriat)
    End Function

    Private Shared Function zEditar(xCap As clsGwAssentCap, xAsdIdDet As Long, xFer As Action(Of frmAssentamentEdit)) As clsGwAssentDet
        QuanSObri(xFer)
        With New frmAssentamentEdit
            .mClsAssentCap = xCap
            .mAsdIdDet = xAsdIdDet
            .ShowDialog()
            .Dispose()
        End With
        Dim xDet As New clsGwAssentDet
        xDet.clsAssentCap.ClsComptabilitat = LaActual
        xDet.Carregar(xAsdIdDet)
        Return xDet
    End Function

    <Fact>
    Public Sub LíniaEntradaQuadradaIDesada()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xProposta As String = ""
        Dim xDet = zEditar(xCap, xId, Sub(f)
                                          f.txtAsdCompte.Text = "572000001"
                                          f.txtAsdDescripció.Text = "Pagament material"
                                          f.btnQuadre.PerformClick()
                                          xProposta = f.txtAsdDH.Text & " " & f.txtAsdImport.Text
                                          f.btnSortir.PerformClick()
                                      End Sub)

        Assert.Equal("H " & Format(100, "#,0.00"), xProposta)
        Assert.Equal("572000001 H 100 Pagament material", xDet.AsdCompte & " " & xDet.AsdDH & " " & xDet.AsdImport & " " & xDet.AsdDescripció)
        Assert.Equal(100.0, xCap.TotalDeure())
        Assert.Equal(100.0, xCap.TotalHaver())
    End Sub

    ' The "=ant" buttons copy the line before: here line 1's description and document.
    <Fact>
    Public Sub BotonsAnteriorCopienLaLíniaAnterior()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xDet = zEditar(xCap, xId, Sub(f)
                                          f.txtAsdCompte.Text = "629000001"
                                          f.btnDescAnt.PerformClick()
                                          f.btnControlAnt.PerformClick()
                                          f.txtAsdDH.Text = "H"
                                          f.txtAsdImport.Text = "100"
                                          Respostes.Enqueue(DialogResult.Yes)
                                          f.btnSortir.PerformClick()
                                      End Sub)

        Assert.Equal("629000001 Material F-1", xDet.AsdCompte & " " & xDet.AsdDescripció & " " & xDet.AsdControl)
    End Sub

    ' A document already posted to the account is a possible duplicate: answering No keeps the
    ' editor open and saves nothing.
    <Fact>
    Public Sub DocumentRepetitAlCompteNoEsDesaSiNoEsConfirma()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xObert As Boolean
        Dim xDet = zEditar(xCap, xId, Sub(f)
                                          f.txtAsdCompte.Text = "629000001"
                                          f.txtAsdControl.Text = "F-1"
                                          f.txtAsdDH.Text = "H"
                                          f.txtAsdImport.Text = "100"
                                          Respostes.Enqueue(DialogResult.No)
                                          f.btnSortir.PerformClick()
                                          xObert = f.Visible
                                      End Sub)

        Assert.True(xObert)
        Assert.Equal("", xDet.AsdCompte)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("F-1"))
    End Sub

End Class
