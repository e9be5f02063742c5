''' <summary>
''' The accounting files: open, switch and close one from the Comptabilitats
''' menu, create one from the current one, consolidate several, its characteristics and special
''' accounts, compacting and upgrading it; each opened from the main menu as the user opens it.
''' </summary>
<Collection("Programa")>
Public Class ComptabilitatTests

    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        Oblidar()
        ' The recent list as the menu's Shown (left out by the fixture) reads and shows it.
        pbClsRecentsMenú.Carregar()
        pbClsRecentsMenú.Mostrar()
    End Sub

    ' Obrir una comptabilitat existent: the file chosen in the dialog is loaded, the menus come on and
    ' the title and the logo show its company and year.
    <Fact>
    Public Sub ObrirAmbElDiàlegCarregaLaComptabilitatTriada()
        Dim xA = NovaComptabilitat("Empresa A SL", 2023, 7)
        NovaComptabilitat("Empresa B SL")
        MsgBoxes.Vigilar()

        TriarFitxer(mMenú.OpenFileDialog1, xA)
        Clicar(mMenú.mnuObrirComptabilitat)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(xA, LaActual.Camí)
        Assert.Equal("Empresa A SL", LaActual.Nom)
        Assert.True(mMenú.mnuArxius.Enabled)
        Assert.EndsWith(Space(20) & "Empresa A SL", mMenú.Text)
        Assert.Equal("Exercici: 2023 - 2024", pbfrmlogo.lblExercici.Text)
    End Sub

    ' Tancar la comptabilitat: with no other window open the accounting is emptied, the menus that
    ' need one go off and the title loses the company's name.
    <Fact>
    Public Sub TancarBuidaLaComptabilitatIApagaElsMenús()
        NovaComptabilitat("Empresa A SL")
        Assert.True(mMenú.mnuTancarComptabilitat.Enabled)

        Clicar(mMenú.mnuTancarComptabilitat)

        Assert.Equal("", LaActual.Camí)
        Assert.Equal("", LaActual.Nom)
        Assert.False(mMenú.mnuArxius.Enabled)
        Assert.False(mMenú.mnuTancarComptabilitat.Enabled)
        Assert.False(mMenú.ToolStrip1.Enabled)
        Assert.Equal(CStr(mMenú.Tag), mMenú.Text)
        Assert.Equal("", pbfrmlogo.lblEmpresaNom.Text)
    End Sub

    ' A recent file opens from its item in the Comptabilitats menu; one that no longer exists is not
    ' loaded, and answering Yes takes it off the list and the menu.
    <Fact>
    Public Sub UnRecentObreIUnQueJaNoHiEsSTreuDeLaLlista()
        Dim xA = NovaComptabilitat("Empresa A SL")
        Dim xB = NovaComptabilitat("Empresa B SL")
        pbClsRecentsMenú.RecentsAnotarAlPrimer(xA)
        pbClsRecentsMenú.RecentsAnotarAlPrimer(xB)
        Assert.Equal(xA, mMenú.mnuObrir2.Text)

        Clicar(mMenú.mnuObrir2)
        Assert.Equal(xA, LaActual.Camí)
        Assert.Equal("Empresa A SL", LaActual.Nom)
        Assert.True(mMenú.mnuArxius.Enabled)

        File.Delete(xB)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Clicar(mMenú.mnuObrir1)
        Assert.Equal({"Aquest arxiu ja no existeix. Voleu eliminar-lo de la llista de recents ?"}, MsgBoxes.Vistos)
        Assert.Equal(xA, LaActual.Camí)
        Assert.Equal(xA, mMenú.mnuObrir1.Text)
        Dim xLlegits As New clsRecentsMenú
        xLlegits.Carregar()
        Assert.Equal(xA, xLlegits.Recents(0))
        Assert.DoesNotContain(xB, xLlegits.Recents)
    End Sub

    ' Editar la llista de recents: a line moved up and the changes saved reorder the list and the menu.
    <Fact>
    Public Sub EditarRecentsPujaUnaLíniaIDesa()
        pbClsRecentsMenú.RecentsAnotarAlPrimer("/tmp/u.mdb")
        pbClsRecentsMenú.RecentsAnotarAlPrimer("/tmp/d.mdb")
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmRecents)(Sub(f)
                                     f.dgv.CurrentCell = f.dgv.Item(0, 1)
                                     f.btnAmunt.PerformClick()
                                     f.btnAcceptar.PerformClick()
                                 End Sub)
        Clicar(mMenú.mnuEditarLlistaRecents)

        Assert.Equal({"Voleu desar els canvis ?"}, MsgBoxes.Vistos)
        Assert.Equal("/tmp/u.mdb", mMenú.mnuObrir1.Text)
        Assert.Equal("/tmp/d.mdb", mMenú.mnuObrir2.Text)
        Dim xLlegits As New clsRecentsMenú
        xLlegits.Carregar()
        Assert.Equal("/tmp/u.mdb", xLlegits.Recents(0))
    End Sub

    ' Crear una comptabilitat a partir de l'actual, only the chart: a new file from the template with
    ' the year and name typed, the current one's chart and special accounts and none of its entries,
    ' which becomes the current accounting.
    <Fact>
    Public Sub CrearAPartirDeLActualPortaElPlaDeComptes()
        Dim xOrigen = NovaComptabilitat("Empresa A SL", 2024)
        CrearAssentament(#3/5/2024#, "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Dim xComptes = CInt(ConsultaActual("Select Count(*) From Comptes"))
        Dim xNova = Path.Combine(Path.GetDirectoryName(xOrigen), "Nova.mdb")
        MsgBoxes.Vigilar()
        QuanSObri(Of frmComptabilitatCrearPlena)(Sub(f)
                                                    f.optPladeComptes.Checked = True
                                                    f.txtNomEmpresa.Text = "Empresa A 2025"
                                                    f.txtAnyInicial.Text = "2025"
                                                    f.txtNouFitxer.Text = "Nova.mdb"
                                                    f.btnAcceptar.PerformClick()
                                                End Sub)
        Clicar(mMenú.mnuUtilsCrearComptabilitatPlena)

        Assert.StartsWith("Procés de creació finalitzat.", MsgBoxes.Vistos.Single())
        Assert.Equal(xNova, LaActual.Camí)
        Assert.Equal("Empresa A 2025", LaActual.Nom)
        Assert.Equal(#1/1/2025#, LaActual.DataInici)
        Assert.Equal("2008", LaActual.PGC)
        Assert.Contains("477", LaActual.IVARepComptes.Cast(Of String))
        Assert.Equal(xComptes, CInt(ConsultaActual("Select Count(*) From Comptes")))
        Assert.Equal("Compte 572000001", ConsultaActual("Select ComDescripció From Comptes Where ComCodi = '572000001'"))
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From AssentDet")))
    End Sub

    ' Up to a number of digits: with levels 2, 3, 4, 9 the choices are 3, 4 and 9 digits; at 4 only
    ' the accounts of 4 digits or fewer pass, with their balances, and the entries come with their
    ' accounts cut to 4 digits.
    <Fact>
    Public Sub CrearAQuatreDígitsRetallaComptesIApunts()
        NovaComptabilitat("Empresa A SL", 2024)
        CrearAssentament(#3/5/2024#, "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Dim xOpcions As String() = Nothing
        MsgBoxes.Vigilar()
        QuanSObri(Of frmComptabilitatCrearPlena)(Sub(f)
                                                    f.opt3dig.Checked = True
                                                    xOpcions = {f.optNivell1, f.optNivell2, f.optNivell3, f.optNivell4}.Where(Function(o) o.Visible).Select(Function(o) o.Text).ToArray()
                                                    f.optNivell2.Checked = True
                                                    f.txtNomEmpresa.Text = "Resum A"
                                                    f.txtNouFitxer.Text = "Resum.mdb"
                                                    f.btnAcceptar.PerformClick()
                                                End Sub)
        Clicar(mMenú.mnuUtilsCrearComptabilitatPlena)

        Assert.Equal({"3", "4", "9"}, xOpcions)
        Assert.StartsWith("Procés de creació finalitzat.", MsgBoxes.Vistos.Single())
        Assert.Equal("Resum.mdb", LaActual.NomArxiu)
        Assert.Equal(4, CInt(ConsultaActual("Select Max(Len(ComCodi)) From Comptes")))
        Assert.Equal(100.0, CDbl(ConsultaActual("Select ComDeure13 From Comptes Where ComCodi = '6290'")))
        Assert.Equal("6290", ConsultaActual("Select AsdCompte From AssentDet Where AsdDH = 'D'"))
        Assert.Equal("5720", ConsultaActual("Select AsdCompte From AssentDet Where AsdDH = 'H'"))
    End Sub

    ' From a source with a database password, the new accounting (made from the template, with
    ' none) comes with the reminder to give it one.
    <Fact>
    Public Sub CrearDesDUnaAmbContrasenyaRecordaPosarNe()
        NovaComptabilitat("Empresa A SL", 2024)
        Assert.True(LaActual.Compactar("", pbPWgenèric, False))
        MsgBoxes.Vigilar()
        QuanSObri(Of frmComptabilitatCrearPlena)(Sub(f)
                                                    f.optPladeComptes.Checked = True
                                                    f.txtNomEmpresa.Text = "Empresa A 2025"
                                                    f.txtNouFitxer.Text = "Nova.mdb"
                                                    f.btnAcceptar.PerformClick()
                                                End Sub)
        Clicar(mMenú.mnuUtilsCrearComptabilitatPlena)

        Assert.Equal("", LaActual.PasswordMDB)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.StartsWith("La base de dades actual està protegida amb contrasenya"))
    End Sub

    ' Two accountings, A with 100 and B with 50 in bank account 572000001.
    Private Function zDuesComptabilitats() As String()
        Dim xA = NovaComptabilitat("Empresa A SL")
        CrearAssentament(#3/5/2024#, "Compra A", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Dim xB = NovaComptabilitat("Empresa B SL")
        CrearAssentament(#4/5/2024#, "Venda B", {"572000001", "D", 50.0}, {"700000001", "H", 50.0})
        Return {xA, xB}
    End Function

    ' Consolidar diverses comptabilitats: Acceptar makes Consolid.mdb beside the current one, then
    ' each accounting added with Afegir is merged in: the first brings its chart, the next add their
    ' balances account by account. Closing leaves the consolidation as the current accounting, with
    ' the list of its sources and its refresh item.
    <Fact>
    Public Sub ConsolidarSumaElsSaldosDeLesComptabilitatsAfegides()
        Dim xFonts = zDuesComptabilitats()
        Dim xConsolid = Path.Combine(Path.GetDirectoryName(xFonts(1)), "Consolid.mdb")
        MsgBoxes.Vigilar()
        QuanSObri(Of frmConsolidacio)(Sub(f)
                                          f.btnAcceptar.PerformClick()
                                          For Each xFont In xFonts
                                              TriarFitxer(f.OpenFileDialog1, xFont)
                                              f.btnAfegir.PerformClick()
                                          Next
                                      End Sub)
        Clicar(mMenú.mnuUtilsConsolidarComptabilitats)

        Assert.Equal(2, MsgBoxes.Vistos.Where(Function(m) m.StartsWith("S'ha incorporat a la consolidació la comptabilitat")).Count())
        Assert.Equal(xConsolid, LaActual.Camí)
        Assert.True(LaActual.Consolidació)
        Assert.Equal(xFonts, LaActual.Consolidades.Cast(Of String).ToArray())
        Assert.True(mMenú.mnuUtilsActualActualitzarConsolidacio.Available)
        Assert.Equal(-50.0, CDbl(ConsultaActual("Select ComDeure13 - ComHaver13 From Comptes Where ComCodi = '572000001'")))
        Assert.Equal(100.0, CDbl(ConsultaActual("Select ComDeure13 From Comptes Where ComCodi = '629000001'")))
        Assert.Equal(50.0, CDbl(ConsultaActual("Select ComHaver13 From Comptes Where ComCodi = '700000001'")))
    End Sub

    ' Actualitzar consolidació: the consolidation is made again from its saved list of sources (the
    ' old file kept aside once the overwrite is answered Yes), so an entry posted since in a source
    ' shows in its balances, and it takes the first source's passwords; it is then the current
    ' accounting again.
    <Fact>
    Public Sub ActualitzarConsolidacióRefàElsSaldosDesDeLesFonts()
        Dim xFonts = zDuesComptabilitats()
        QuanSObri(Of frmConsolidacio)(Sub(f)
                                          f.btnAcceptar.PerformClick()
                                          For Each xFont In xFonts
                                              TriarFitxer(f.OpenFileDialog1, xFont)
                                              f.btnAfegir.PerformClick()
                                          Next
                                      End Sub)
        Clicar(mMenú.mnuUtilsConsolidarComptabilitats)
        Dim xConsolid = LaActual.Camí
        Assert.True(LaActual.Carregar(xFonts(0)))
        CrearAssentament(#6/5/2024#, "Cobrament A", {"572000001", "D", 30.0}, {"700000001", "H", 30.0})
        Assert.True(LaActual.DesarClau("DadDrowssapB", PassCodifica("balanç")))
        Assert.True(LaActual.Carregar(xConsolid))
        mMenú.zActivarMenú(True)

        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        QuanSObri(Of frmConsolidacio)(Sub(f) f.btnAcceptar.PerformClick())
        Clicar(mMenú.mnuUtilsActualActualitzarConsolidacio)

        Assert.Equal({xConsolid & vbCrLf & vbCrLf & "Aquest arxiu ja existeix. Es pot sobreescriure ? ", "Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal(xConsolid, LaActual.Camí)
        Assert.Equal(xFonts, LaActual.Consolidades.Cast(Of String).ToArray())
        Assert.Equal(-20.0, CDbl(ConsultaActual("Select ComDeure13 - ComHaver13 From Comptes Where ComCodi = '572000001'")))
        Assert.Equal(80.0, CDbl(ConsultaActual("Select ComHaver13 From Comptes Where ComCodi = '700000001'")))
        Assert.Equal(PassCodifica("balanç"), LaActual.PasswordB)
        Assert.False(File.Exists(xConsolid & ".bak"))
    End Sub

    ' Característiques de la comptabilitat actual: once Modificar unlocks the form, what is typed or
    ' ticked is saved as it is left, and a password for entering is set with its change dialog; on
    ' closing, the menu's title takes the new name.
    <Fact>
    Public Sub CaracterístiquesDesaElsCanvisIUnaContrasenya()
        Dim xCamí = NovaComptabilitat("Empresa A SL")
        Dim xIrpf = Not LaActual.OpcióIrpf
        Dim xLlegit = ""
        MsgBoxes.Vigilar()
        QuanSObri(Of frmComptabActualCaracterístiques)(
            Sub(f)
                xLlegit = f.txtNom.Text & "|" & f.txtArxiu.Text & "|" & f.txtNivells.Text
                f.btnModificar.PerformClick()
                f.txtNom.Text = "Empresa Nova SL"
                PerdreFocus(f.txtNom)
                f.txtNIF.Text = "B12345674"
                PerdreFocus(f.txtNIF)
                f.chkIRPF.Checked = xIrpf
                QuanSObri(Of frmPasswordCanviar)(Sub(p)
                                                     p.txtPassword0.Text = "clau"
                                                     p.txtPassword1.Text = "clau"
                                                     p.btnAcceptar.PerformClick()
                                                 End Sub)
                f.TabControl1.SelectedTab = f._tabSeguretat
                f.btnPWE.PerformClick()
                xLlegit &= "|" & f.chkPWE.Checked
                f.btnSortir.PerformClick()
            End Sub)
        Clicar(mMenú.mnuUtilsActualCaracterístiques)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal("Empresa A SL|Prova.mdb|2, 3, 4, 9|True", xLlegit)
        Assert.EndsWith(Space(20) & "Empresa Nova SL", mMenú.Text)
        Assert.True(LaActual.Carregar(xCamí, False, True))
        Assert.Equal("Empresa Nova SL", LaActual.Nom)
        Assert.Equal("B12345674", LaActual.NIF)
        Assert.Equal(xIrpf, LaActual.OpcióIrpf)
        Assert.Equal(PassCodifica("clau"), LaActual.PasswordE)
    End Sub

    ' Característiques, a password of only spaces is a blank one: the program asks before it leaves
    ' the section without a password.
    <Fact>
    Public Sub UnaContrasenyaDEspaisDemanaSiEsVolEnBlanc()
        NovaComptabilitat()
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        QuanSObri(Of frmComptabActualCaracterístiques)(
            Sub(f)
                f.btnModificar.PerformClick()
                QuanSObri(Of frmPasswordCanviar)(Sub(p)
                                                     p.txtPassword0.Text = "   "
                                                     p.txtPassword1.Text = "   "
                                                     p.btnAcceptar.PerformClick()
                                                 End Sub)
                f.TabControl1.SelectedTab = f._tabSeguretat
                f.btnPWE.PerformClick()
                f.btnSortir.PerformClick()
            End Sub)
        Clicar(mMenú.mnuUtilsActualCaracterístiques)

        Assert.Equal({"Segur que voleu deixar el password en blanc ?"}, MsgBoxes.Vistos)
    End Sub

    ' Cost control switched off and on again with fewer levels: only the new level's default centre
    ' is made, none of the old levels'.
    <Fact>
    Public Sub CostosReactivatsAmbMenysNivellsNoFanCentresDelsVells()
        NovaComptabilitat(xOpcions:=Sub(c)
                                        AmbCostos(c)
                                        c.txtQuantsNivellsCostos.Text = "2"
                                        c.txtNivellsCostos2.Text = "4"
                                    End Sub)
        MsgBoxes.Vigilar()
        For Each xResposta In {DialogResult.Yes, DialogResult.OK, DialogResult.Yes}
            MsgBoxes.Respostes.Enqueue(xResposta)
        Next
        Dim xClic = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        QuanSObri(Of frmComptabActualCaracterístiques)(
            Sub(f)
                f.btnModificar.PerformClick()
                xClic.Invoke(f.chkCostos, {EventArgs.Empty})
                QuanSObri(Of frmComptabActualActivarCostos)(Sub(a)
                                                               a.txtNivellsCostos1.Text = "3"
                                                               a.btnAcceptar.PerformClick()
                                                           End Sub)
                xClic.Invoke(f.chkCostos, {EventArgs.Empty})
                f.btnSortir.PerformClick()
            End Sub)
        Clicar(mMenú.mnuUtilsActualCaracterístiques)

        Assert.Equal(1, CInt(ConsultaActual("Select Count(*) From Centres")))
        Assert.Equal("000", ConsultaActual("Select CenCodi From Centres"))
    End Sub

    ' An accounting with a password for entering asks for it on opening: a wrong one is refused
    ' ("Accés denegat") and the accounting stays closed; the next accounting made is not asked for
    ' that password.
    <Fact>
    Public Sub ObrirAmbUnaContrasenyaErròniaNoObre()
        Dim xCamí = NovaComptabilitat("Empresa A SL")
        Assert.True(LaActual.DesarClau("DadDrowssapE", PassCodifica("clau")))
        Dim xDemanada = ""
        MsgBoxes.Vigilar()
        TriarFitxer(mMenú.OpenFileDialog1, xCamí)
        QuanSObri(Of frmPassword)(Sub(f)
                                      xDemanada = f.lblNom.Text
                                      f.txtPassword.Text = "dolenta"
                                      f.btnAcceptar.PerformClick()
                                  End Sub)
        Clicar(mMenú.mnuObrirComptabilitat)

        Assert.Equal("Empresa A SL", xDemanada)
        Assert.Equal({"Accés denegat"}, MsgBoxes.Vistos)
        Assert.False(mMenú.mnuArxius.Enabled)
        Assert.False(mMenú.mnuTancarComptabilitat.Enabled)
        Dim xDemanadaDeNou = False
        QuanSObri(Of frmPassword)(Sub(f) xDemanadaDeNou = True)
        NovaComptabilitat("Empresa B SL")
        Oblidar()
        Assert.False(xDemanadaDeNou)
        Assert.Equal("Empresa B SL", LaActual.Nom)
    End Sub

    ' Opens Assignació dels comptes especials on the VAT-issued type (IVR) and runs xFer on it.
    Private Sub zComptesEspecials(ByVal xFer As Action(Of frmAssignacioComptesEspecials))
        QuanSObri(Of frmAssignacioComptesEspecials)(Sub(f)
                                                        f.dgvTipus.CurrentCell = f.dgvTipus(1, 0)
                                                        xFer(f)
                                                    End Sub)
        Clicar(mMenú.mnuUtilsActualAssignacioComptesEspecials)
    End Sub

    ' Assignació dels comptes especials: an account picked with Nou for a type goes into the
    ' accounting's special accounts, shown beside the default 477, and is one of the VAT-issued
    ' accounts the next time the accounting is opened.
    <Fact>
    Public Sub UnCompteEspecialNouEsDesaAlSeuTipus()
        Dim xCamí = NovaComptabilitat()
        CrearCompte("477000001", "H.P. IVA repercutit 21%")
        Dim xLlista As String() = Nothing
        MsgBoxes.Vigilar()
        zComptesEspecials(Sub(f)
                              QuanSObri(Of frmComptesTria)(Sub(t)
                                                               t.TreeView1.SelectedNode = t.TreeView1.Nodes.Find("477000001", True).Single()
                                                               t.btnAcceptar.PerformClick()
                                                           End Sub)
                              f.btnNou.PerformClick()
                              xLlista = f.dgvComptes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ExcCompte").Value & " " & r.Cells("ComDescripció").Value)).ToArray()
                          End Sub)

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({"477 Compte 477", "477000001 H.P. IVA repercutit 21%"}, xLlista)
        Assert.Contains("IVR477000001", LaActual.Excepcionals)
        Assert.True(LaActual.Carregar(xCamí))
        Assert.Equal({"477", "477000001"}, LaActual.IVARepComptes.Cast(Of String).ToArray())
    End Sub

    ' Eliminar takes a special account off its type only once the question is answered Yes.
    <Fact>
    Public Sub EliminarUnCompteEspecialDemanaConfirmació()
        NovaComptabilitat()
        Dim xFiles As New List(Of Integer)
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.No)
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        zComptesEspecials(Sub(f)
                              f.btnEliminar.PerformClick()
                              xFiles.Add(f.dgvComptes.Rows.Count)
                              f.btnEliminar.PerformClick()
                              xFiles.Add(f.dgvComptes.Rows.Count)
                          End Sub)

        Assert.Equal({"IVR   477" & vbCrLf & vbCrLf & "Voleu esborrar aquest registre ?", "IVR   477" & vbCrLf & vbCrLf & "Voleu esborrar aquest registre ?"}, MsgBoxes.Vistos)
        Assert.Equal({1, 0}, xFiles)
        Assert.Equal(0, CInt(ConsultaActual("Select Count(*) From Excepcionals Where ExcTipus = 'IVR'")))
    End Sub

    ' Compactar la base de dades: once confirmed, the file is compacted, the old one kept as a backup
    ' in the temp folder, and the accounting opened again with its data.
    <Fact>
    Public Sub CompactarGuardaUnaCòpiaITornaAObrir()
        Dim xCamí = NovaComptabilitat("Empresa A SL")
        CrearAssentament(#3/5/2024#, "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Dim xBackup = Path.GetTempPath() & "Prova.mdb.BAK"
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Clicar(mMenú.mnuUtilsActualCompactarBD)

        Assert.Equal("Voleu COMPACTAR la base de dades ?", MsgBoxes.Vistos(0))
        Assert.StartsWith("Procés finalitzat", MsgBoxes.Vistos(1))
        Assert.Contains(xBackup, MsgBoxes.Vistos(1))
        Assert.Equal(2, MsgBoxes.Vistos.Count)
        Assert.True(File.Exists(xBackup))
        Assert.Equal(xCamí, LaActual.Camí)
        Assert.Equal("Empresa A SL", LaActual.Nom)
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From AssentDet")))
    End Sub

    ' Actualitzar versió de la base de dades: an accounting of an older version is rebuilt on the
    ' current template with all its rows, and takes the program's version; the old file is kept
    ' beside it as .BAK.
    <Fact>
    Public Sub ActualitzarVersióPortaLesDadesALaPlantillaActual()
        Dim xCamí = NovaComptabilitat("Empresa A SL")
        CrearAssentament(#3/5/2024#, "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Assert.True(LaActual.DesarClau("DadVersió", "24.0"))
        Assert.True(LaActual.Carregar(xCamí, False, False, False))
        MsgBoxes.Vigilar()
        MsgBoxes.Respostes.Enqueue(DialogResult.Yes)
        Clicar(mMenú.mnuActualitzarMdb)

        Assert.Equal({xCamí & " : " & vbCrLf & "24.0" & vbCrLf & vbCrLf & "( Actual : " & pbDadVersió & " )" & vbCrLf & vbCrLf & "Voleu actualitzar-ne la versió ?", "Procés finalitzat"}, MsgBoxes.Vistos)
        Assert.Equal(pbDadVersió, LaActual.VersióMDB)
        Assert.Equal(xCamí, LaActual.Camí)
        Assert.Equal("Empresa A SL", LaActual.Nom)
        Assert.True(mMenú.mnuArxius.Enabled)
        Assert.Equal(2, CInt(ConsultaActual("Select Count(*) From AssentDet")))
        Assert.Equal(100.0, CDbl(ConsultaActual("Select ComDeure13 From Comptes Where ComCodi = '629000001'")))
        Assert.True(File.Exists(Path.ChangeExtension(xCamí, ".BAK")))
    End Sub

End Class
