''' <summary>
''' frmAnexionar opened from the main menu, on an accounting the program created: a second accounting
''' is chosen in the form's file dialog and all its information is annexed.
''' </summary>
<Collection("Programa")>
Public Class AnexionarTests

    ''' <summary>
    ''' Uses the real menu path: the menu item opens frmAnexionar, and the handler below works that
    ''' form while it is open.
    ''' </summary>
    <Fact>
    Public Sub AssentamentsICompteDUnaAltraComptabilitatAnnexats()
        Dim xMenú = MenúGeneral()
        ' The accounting to annex is created first so that its path exists for the file dialog,
        ' and the entry on the next line goes into it while it is still the current one.
        Dim xAnnexa = NovaComptabilitat("Fusteria Annexa SL")
        CrearAssentament(LaActual.DataInici.AddDays(40), "Annexa", {"629000001", "D", 50.25}, {"572000001", "H", 50.25})
        ' The accounting created now becomes LaActual, the one that receives the annexation.
        NovaComptabilitat()
        xMenú.zActivarMenú(True)
        ' Messages are recorded only from here on, so Vistos holds just those of the annexation.
        MsgBoxes.Vigilar()

        Dim xTriada As String = ""
        ' The handler is registered before the menu click that opens the form.
        QuanSObri(Of frmAnexionar)(Sub(f)
                                       TriarFitxer(f.OpenFileDialog1, xAnnexa)
                                       f.btnTriaCarpeta.PerformClick()
                                       xTriada = f.txtAnexa.Text
                                       Respostes.Enqueue(DialogResult.Yes)
                                       f.btnAcceptar.PerformClick()
                                       ' This Yes is queued only after Acceptar has returned, so
                                       ' the question raised inside that click does not use it.
                                       Respostes.Enqueue(DialogResult.Yes)
                                   End Sub)
        Clicar(xMenú.mnuAnexionar)

        Assert.Equal(xAnnexa, xTriada)
        ' The closing message must report one entry copied, which is the single entry made in the
        ' annexed accounting.
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith(Trad(201, "Procés finalitzat")) And m.Contains(Trad(5600.001, "Assentaments") & ": 1"))
        Dim xC As New clsGwCompte
        ' 629000001 was created only in the annexed accounting, so finding it here shows that
        ' accounts come across too.
        xC.Carregar(LaActual, "629000001")
        Assert.Equal("Compte 629000001", xC.ComDescripció)
        Dim xNou As New clsGwAssentCap
        ' The receiving accounting had no entries, so the annexed entry becomes number 1 of the
        ' main journal "".
        xNou.CarregarPerDiari_i_Numero(LaActual, "", 1)
        Assert.Equal(LaActual.DataInici.AddDays(40), xNou.AscData)
        Assert.Equal(50.25, xNou.TotalDeure())
        Assert.Equal(50.25, xNou.TotalHaver())
    End Sub

    ' With the currency option on, lines stored without a currency (null, as older files hold them)
    ' are annexed with an empty currency, and the copy of the entries goes on.
    <Fact>
    Public Sub LíniesSenseDivisaAnnexadesAmbDivises()
        Dim xMenú = MenúGeneral()
        Dim xAnnexa = NovaComptabilitat("Fusteria Annexa SL")
        CrearAssentament(LaActual.DataInici.AddDays(40), "Annexa", {"629000001", "D", 50.25}, {"572000001", "H", 50.25})
        ' Opens a plain connection of the same type as GwMissatges.Conexió on the annexed file,
        ' which is still LaActual here, to null both currency columns directly.
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection)
            xConn.Open()
            Using xCmd = xConn.CreateCommand()
                xCmd.CommandText = "Update AssentDet Set AsdIdDivisa = Null, AsdImportDivisa = Null"
                xCmd.ExecuteNonQuery()
            End Using
        End Using
        NovaComptabilitat(xOpcions:=Sub(f) f.chkDivi.Checked = True)
        xMenú.zActivarMenú(True)
        MsgBoxes.Vigilar()

        QuanSObri(Of frmAnexionar)(Sub(f)
                                       TriarFitxer(f.OpenFileDialog1, xAnnexa)
                                       f.btnTriaCarpeta.PerformClick()
                                       Respostes.Enqueue(DialogResult.Yes)
                                       f.btnAcceptar.PerformClick()
                                       Respostes.Enqueue(DialogResult.Yes)
                                   End Sub)
        Clicar(xMenú.mnuAnexionar)

        Assert.True(LaActual.OpcióDivisa)
        ' Both lines of the annexed entry must be counted, and the next line checks that both were
        ' stored.
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith(Trad(201, "Procés finalitzat")) And m.Contains(Trad(1310.013, "Línies d'assentament") & ": 2"))
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From AssentDet")))
    End Sub

End Class
