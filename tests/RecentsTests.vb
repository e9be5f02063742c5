Public Class RecentsTests

    ' The recent-files list as the Obrir menu keeps it: a file opened again moves to the top and the
    ' list is saved in the settings, from where the next start reads it.
    <Fact>
    Public Sub ObrirDeNouPujaAlPrimerLlocIEsDesa()
        Dim xRecents As New clsRecentsMenú
        xRecents.Carregar()
        xRecents.RecentsAnotarAlPrimer("/tmp/a.mdb")
        xRecents.RecentsAnotarAlPrimer("/tmp/b.mdb")
        xRecents.RecentsAnotarAlPrimer("/TMP/A.MDB")

        Dim xLlegits As New clsRecentsMenú
        xLlegits.Carregar()
        Assert.Equal("/TMP/A.MDB", xLlegits.Recents(0))
        Assert.Equal("/tmp/b.mdb", xLlegits.Recents(1))
        Assert.NotEqual("/tmp/a.mdb", xLlegits.Recents(2))
    End Sub

End Class
