''' <summary>
''' frmAnexionar opened from the main menu, on an accounting the program created: a second accounting
''' is chosen in the form's file dialog and all its information is annexed.
''' </summary>
<Collection("Programa")>
Public Class AnexionarTests

    <Fact>
    Public Sub AssentamentsICompteDUnaAltraComptabilitatAnnexats()
        Dim xMenú = MenúGeneral()
        Dim xAnnexa = NovaComptabilitat("Fusteria Annexa SL")
        CrearAssentament(LaActual.DataInici.AddDays(40), "Annexa", {"629000001", "D", 50.25}, {"572000001", "H", 50.25})
        NovaComptabilitat()
        xMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()

        Dim xTriada As String = ""
        QuanSObri(Of frmAnexionar)(Sub(f)
                                       TriarFitxer(f.OpenFileDialog1, xAnnexa)
                                       f.btnTriaCarpeta.PerformClick()
                                       xTriada = f.txtAnexa.Text
                                       Respostes.Enqueue(DialogResult.Yes)
                                       f.btnAcceptar.PerformClick()
                                       Respostes.Enqueue(DialogResult.Yes)
                                   End Sub)
        Clicar(xMenú.mnuAnexionar)

        Assert.Equal(xAnnexa, xTriada)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith(Trad(201, "Procés finalitzat")) And m.Contains(Trad(5600.001, "Assentaments") & ": 1"))
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "629000001")
        Assert.Equal("Compte 629000001", xC.ComDescripció)
        Dim xNou As New clsGwAssentCap
        xNou.CarregarPerDiari_i_Numero(LaActual, "", 1)
        Assert.Equal(LaActual.DataInici.AddDays(40), xNou.AscData)
        Assert.Equal(50.25, xNou.TotalDeure())
        Assert.Equal(50.25, xNou.TotalHaver())
    End Sub

End Class
