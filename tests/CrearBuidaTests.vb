<Collection("Programa")>
Public Class CrearBuidaTests

    ' "Crear una comptabilitat buida": the job copies GwMod.GW, writes the general data and special
    ' accounts into the copy and opens it with LaActual.Carregar, which takes back what was chosen.
    <Fact>
    Public Sub CrearBuidaFaUnaComptabilitatQueCarregarObre()
        Dim xCamí = NovaComptabilitat("Fusteria Prova SL", 2024, 4, "2349", "2008PYME")

        Assert.True(File.Exists(xCamí))
        Assert.StartsWith("Procés de creació finalitzat.", MsgBoxes.Vistos.Last())
        Assert.Contains("Esteu sobre la nova comptabilitat : Fusteria Prova SL", MsgBoxes.Vistos.Last())
        Assert.Equal(xCamí, LaActual.Camí)
        Assert.Equal("Fusteria Prova SL", LaActual.Nom)
        Assert.Equal(2024, LaActual.AnyInici)
        Assert.Equal(4, LaActual.MesInici)
        Assert.Equal(#4/1/2024#, LaActual.DataInici)
        Assert.Equal(#3/31/2025#, LaActual.DataFi)
        Assert.Equal(4, LaActual.NivellsQuants)
        Assert.Equal({2, 3, 4, 9}, LaActual.Nivells.Take(4).ToArray())
        Assert.Equal("2008PYME", LaActual.PGC)
        Assert.Equal(pbDadVersió, LaActual.VersióMDB)
        Assert.Equal("CA", LaActual.Idioma)
        Assert.Contains("477", LaActual.IVARepComptes.Cast(Of String))
        Assert.Contains("472", LaActual.IVASupComptes.Cast(Of String))
    End Sub

    ' The digits per level must grow from one level to the next: 2, 3, 3 is refused with a message and
    ' no file is made.
    <Fact>
    Public Sub CrearBuidaRefusaNivellsQueNoCreixen()
        Dim xCarpeta = CarpetaTemporal()
        CrearBuida(Sub(f)
                       f.txtNomEmpresa.Text = "Nivells Erronis"
                       f.txtQuantsNivells.Text = "3"
                       f.txtNivells1.Text = "2" : f.txtNivells2.Text = "3" : f.txtNivells3.Text = "3"
                       f.txtNivells4.Text = "" : f.txtNivells5.Text = ""
                       f.txtNovaCarpeta.Text = xCarpeta
                       f.txtNouFitxer.Text = "Erronis.mdb"
                   End Sub)

        Assert.Equal({"Els nivells del Pla de Comptes, són incorrectes."}, MsgBoxes.Vistos.ToArray())
        Assert.False(File.Exists(Path.Combine(xCarpeta, "Erronis.mdb")))
    End Sub

    ' Pla de comptes > Importar del PGC: with every importable account ticked, the accounts of the
    ' chosen official chart at the accounting's levels (2, 3 and 4 digits) go into its chart, with
    ' their Catalan descriptions cut to 40 characters.
    <Fact>
    Public Sub ImportarDelPGCPortaElsComptesDelModel()
        NovaComptabilitat(xPGC:="2008")
        Dim xEsperats = CInt(ConsultaMissatges("Select Count(*) From Comptes Where ComPGC = ? And Len(ComCodi) Between 2 And 4", "2008"))

        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Dim xForm As New frmComptesImportarDePGC
        AddHandler xForm.Shown, Sub() xForm.BeginInvoke(New MethodInvoker(
            Sub()
                xForm.btnTots.PerformClick()
                xForm.btnImportar.PerformClick()
                xForm.Close()
            End Sub))
        xForm.ShowDialog()
        xForm.Dispose()

        Assert.True(xEsperats > 400)
        Assert.Contains(xEsperats & " comptes nous importats.", String.Join("|", MsgBoxes.Vistos))
        Assert.Equal(xEsperats, CInt(ConsultaActual("Select Count(*) From Comptes")))
        Assert.Equal("Clients (euros)", ConsultaActual("Select ComDescripció From Comptes Where ComCodi = ?", "4300"))
        Assert.Equal(40, CInt(ConsultaActual("Select Max(Len(ComDescripció)) From Comptes")))
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From Comptes Where Len(ComCodi) = 1")))
    End Sub

End Class
