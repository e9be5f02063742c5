''' <summary>
''' A line of an entry entered in frmAssentamentEdit as frmAssentamentFitxa's "new line" opens it: the
''' line exists empty, the editor gets the entry and the line's id.
''' </summary>
<Collection("Programa")>
Public Class AssentamentTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with its own menu and a
    ''' fresh accounting.
    ''' </summary>
    Private ReadOnly mMenú As frmValteRenMenúGeneral

    Public Sub New()
        mMenú = MenúGeneral()
        ' Uses the year of today, the date PrimerAssentamentAmbDataDAvui expects its new entry to
        ' get.
        NovaComptabilitat(xAny:=Today.Year)
        MsgBoxes.Vigilar()
    End Sub

    ' An entry whose line 1 is 629000001 debit 100 (document F-1), and a new empty line 2.
    Private Shared Function zNovaLínia(ByRef xCap As clsGwAssentCap) As Long
        ' Both accounts must exist before any line posts to them; the tests type 572000001 into
        ' the new line.
        CrearCompte("629000001")
        CrearCompte("572000001")
        ' The header is returned through ByRef, so the caller can pass it to zEditar and read its
        ' totals afterwards.
        xCap = New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        ' Takes the next free number in the main journal "", which is 1 on the fresh accounting.
        xCap.BuscarNouAscNúmero("")
        xCap.AscData = LaActual.DataInici.AddDays(9)
        Assert.True(xCap.CrearNouAssentCap())
        ' The tests compare against this line's values: Quadre balances its debit of 100, the
        ' "=ant" buttons copy its description and document, and its document F-1 triggers the
        ' duplicate check.
        Dim x1 As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 1,
            .AsdCompte = "629000001", .AsdDH = "D", .AsdImport = 100, .AsdControl = "F-1", .AsdDescripció = "Material"}
        Assert.True(x1.CrearNouAssentDet())
        Dim x2 As New clsGwAssentDet
        x2.Buidar()
        x2.AsdIdCap = xCap.AscIdCap
        x2.AsdLínia = 2
        x2.clsAssentCap = xCap
        ' The new line's id is read from pbTriat after the call, not from a return value;
        ' resetting it first means a missing id comes back as 0 rather than as an earlier test's
        ' value.
        pbTriat = 0
        x2.CrearNouAssentDet(Nothing)
        Return CLng(pbTriat)
    End Function

    Private Shared Function zEditar(xCap As clsGwAssentCap, xAsdIdDet As Long, xFer As Action(Of frmAssentamentEdit)) As clsGwAssentDet
        ' The handler must be registered before ShowDialog, because ShowDialog blocks until the
        ' editor closes.
        QuanSObri(xFer)
        ' The editor gets its header and line id through its fields before it is shown, because it
        ' loads the line from them.
        With New frmAssentamentEdit
            .mClsAssentCap = xCap
            .mAsdIdDet = xAsdIdDet
            .ShowDialog()
            ' Closing a form shown with ShowDialog does not dispose it, so it is disposed here.
            .Dispose()
        End With
        ' Reloads the line from the database, so the caller checks what was saved rather than what
        ' the form held; the new object's header must know the accounting before Carregar.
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
                                          ' No answer is queued here: saving a balanced line with
                                          ' a new account and no document asks nothing.
                                          f.btnSortir.PerformClick()
                                      End Sub)

        ' Format uses the current culture, as the form does, so the expected text matches
        ' whichever separators that culture uses.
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
                                          ' No answers the duplicate question, so the save is
                                          ' abandoned.
                                          Respostes.Enqueue(DialogResult.No)
                                          f.btnSortir.PerformClick()
                                          ' Visible is read after Sortir returns, while the
                                          ' handler still runs, to show that the editor did not
                                          ' close.
                                          xObert = f.Visible
                                      End Sub)

        Assert.True(xObert)
        ' The reloaded line still has the empty account it was created with, so nothing was saved.
        Assert.Equal("", xDet.AsdCompte)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("F-1"))
    End Sub

    ' A budget code that does not exist, with the item box empty, is refused on saving: the editor
    ' stays open and saves nothing.
    <Fact>
    Public Sub PressupostInexistentNoEsDesa()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xObert As Boolean
        Dim xDet = zEditar(xCap, xId, Sub(f)
                                          f.txtAsdCompte.Text = "572000001"
                                          f.txtAsdDH.Text = "H"
                                          f.txtAsdImport.Text = "100"
                                          ' P9 was never created in this fresh accounting, so the
                                          ' code cannot be found.
                                          f.txtPressupost.Text = "P9"
                                          ' No answer is queued: the refusal is a plain message,
                                          ' not a question.
                                          f.btnSortir.PerformClick()
                                          xObert = f.Visible
                                      End Sub)

        Assert.True(xObert)
        Assert.Equal("", xDet.AsdCompte)
        Assert.Contains(MsgBoxes.Vistos, Function(m) m.Contains("Pressupost"))
    End Sub

    ' A stored note whose link line ends in a bare line feed: the note editor shows the text after
    ' the link and keeps it when closed.
    <Fact>
    Public Sub NotaAmbEnllaçISaltDeLíniaSolGuardaElText()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xL As New clsGwAssentDet With {.clsAssentCap = xCap}
        xL.Carregar(xId)
        ' The link and the text are joined by vbLf alone, not by vbCrLf.
        xL.AsdnNota = "#link#C:\factura.pdf" & vbLf & "Pagada en efectiu"
        ' Saved directly through the class, bypassing any editor, so the stored text keeps the
        ' bare line feed.
        xL.Desar()
        Dim xText As String = "", xNota As String = ""
        zEditar(xCap, xId, Sub(f)
                               ' The note editor opens from within the line editor, so its handler
                               ' is nested in this one and registered before btnNota1 is clicked.
                               QuanSObri(Of frmAssentamentEditNota)(Sub(n)
                                                                        xText = n.txtNota.Text
                                                                        n.btnSortir.PerformClick()
                                                                    End Sub)
                               f.btnNota1.PerformClick()
                               xNota = f.lblAsdnNota.Text
                           End Sub)

        Assert.Contains("Pagada en efectiu", xText)
        ' After the note editor closes, the label puts the text first and the link after it,
        ' joined by vbCrLf.
        Assert.Equal("Pagada en efectiu" & vbCrLf & "#link#C:\factura.pdf", xNota)
    End Sub

    ' On an accounting with currencies, a line in currency with the local amount calculated: typing
    ' the currency amount recalculates the local amount at the rate (200 at 2 gives 100).
    <Fact>
    Public Sub ImportEnDivisaRecalculaLImportLocal()
        ' Replaces the accounting made by the constructor with one that has the currency option
        ' on.
        NovaComptabilitat(xAny:=Today.Year, xOpcions:=Sub(c) c.chkDivi.Checked = True)
        ' Recording restarts, so the messages of the second setup do not count.
        MsgBoxes.Vigilar()
        Dim xCap As clsGwAssentCap = Nothing
        Dim xId = zNovaLínia(xCap)
        Dim xLocal As String = ""
        zEditar(xCap, xId, Sub(f)
                               f.optDivisa.Checked = True
                               f.optImportEur.Checked = True
                               f.txtCanvi.Text = "2"
                               f.txtAsdImportDivisa.Text = "200"
                               ' The recalculation happens when the currency box loses focus, so
                               ' the local amount is read only after that: 200 / 2 = 100.
                               PerdreFocus(f.txtAsdImportDivisa)
                               xLocal = f.txtAsdImport.Text
                           End Sub)

        Assert.Equal(Format(100, "#,0.00"), xLocal)
        Assert.Empty(MsgBoxes.Vistos)
    End Sub

    ' A double-click of the user on a cell of xGrid.
    Private Shared Sub zDobleClic(xGrid As DataGridView, xColumna As String, xFila As Integer)
        ' CurrentCell is set first, so any handler that reads the current cell sees the clicked
        ' one.
        xGrid.CurrentCell = xGrid.Rows(xFila).Cells(xColumna)
        ' OnCellDoubleClick is protected, so it is invoked through reflection; it raises
        ' CellDoubleClick for that column and row as a real double-click would.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(xGrid, {New DataGridViewCellEventArgs(xGrid.Columns(xColumna).Index, xFila)})
    End Sub

    ' A predefined entry as its editor leaves it: a header asking for n1, and one line per
    ' {account, "D"/"H", amount or formula}.
    Private Shared Sub zPredefinit(xDescripció As String, ParamArray xLínies()() As Object)
        Dim xCap As New clsGwAssentPredCap
        ' CrearNouRegistre returns the new id, and Carregar fills the object from that record
        ' before it is edited.
        Dim xId = xCap.CrearNouRegistre(LaActual)
        xCap.Carregar(LaActual, xId)
        xCap.PreAscDescripció = xDescripció
        xCap.PreAscParàmQuant1 = "Base"
        Assert.True(xCap.Desar(LaActual))
        For Each xL In xLínies
            ' Each line's account is created first, so the lines refer to existing accounts.
            CrearCompte(CStr(xL(0)))
            Dim xDet As New clsGwAssentPredDet With {.PreAsdIdCap = xId, .PreAsdLínia = Array.IndexOf(xLínies, xL) + 1,
                .PreAsdCompte = xL(0), .PreAsdDH = xL(1), .PreAsdImport = xL(2), .PreAsdDescripció = xDescripció}
            ' The id returned for the new record is stored before Desar, so Desar writes to that
            ' record.
            xDet.PreAsdIdDet = xDet.CrearNouRegistre(LaActual, xId)
            Assert.True(xDet.Desar(LaActual))
        Next
    End Sub

    ' Extractes > a double-click on a line's balance opens its entry card, which closes cleanly; so
    ' does the journal window (Arxius > Assentaments).
    <Fact>
    Public Sub FinestresDAssentamentEsTanquenSenseError()
        CrearAssentament(LaActual.DataInici.AddDays(9), "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        Clicar(mMenú.mnuLlistatsExtractesDeCompteExtracteIndividual)
        ' Single also asserts that exactly one extract window is open.
        Dim f = Application.OpenForms.OfType(Of frmExtracteFitxa).Single()
        f.txtCompte.Text = "572000001"
        ' Setting Text raises no Validated event, so OnValidated is invoked through reflection to
        ' run what the form does on leaving the account box before the grid is used.
        GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtCompte, {EventArgs.Empty})
        Dim xFitxa As String = ""
        QuanSObri(Of frmAssentamentFitxa)(Sub(c) xFitxa = c.txtAscNúmero.Text)
        ' Row 0 of the 572000001 extract is the credit line of entry 1, so the card should show
        ' number 1.
        zDobleClic(f.dgv1, "Extr_Saldo", 0)
        f.Close()
        Clicar(mMenú.mnuArxiusAssentaments)
        Application.OpenForms.OfType(Of frmAssentaments).Single().Close()

        Assert.Equal("1", xFitxa)
        Assert.Empty(MsgBoxes.Vistos)
        ' The menu item must be enabled again once the journal window has closed.
        Assert.True(mMenú.mnuArxiusAssentaments.Enabled)
    End Sub

    ' Arxius > Assentaments > Nou on a new accounting: the first entry opens dated today.
    <Fact>
    Public Sub PrimerAssentamentAmbDataDAvui()
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        Dim xData As Date
        ' The date is captured as soon as the card opens, before anything is typed.
        QuanSObri(Of frmAssentamentFitxa)(Sub(c) xData = c.dtpAscData.Value)
        Clicar(j.mnuEditarNou)
        j.Close()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal(Today, xData.Date)
        ' .Date drops the time of day from both the card's value and the stored value.
        Assert.Equal(Today, CDate(ConsultaActual("SELECT AscData FROM AssentCap")).Date)
    End Sub

    ' Arxius > Assentaments > Eliminar, range 1-1, of two entries: the first goes with its lines, the
    ' second becomes number 1, and the chart's balances lose the first one's amounts.
    <Fact>
    Public Sub EliminarElPrimerDeDosAssentaments()
        CrearAssentament(LaActual.DataInici.AddDays(9), "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        ' The second entry, Venda, is the one that should become number 1 once the first is
        ' deleted.
        CrearAssentament(LaActual.DataInici.AddDays(19), "Venda", {"572000001", "D", 30.0}, {"700000001", "H", 30.0})
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        j.dgvAssentaments.CurrentCell = j.dgvAssentaments.Rows(0).Cells("AscNúmero")
        QuanSObri(Of frmAssentamentsEliminar)(Sub(f)
                                                  f.txtNúmeroZ.Text = "1"
                                                  ' Yes answers the deletion question, the only
                                                  ' message the test allows.
                                                  Respostes.Enqueue(DialogResult.Yes)
                                                  f.btnAcceptar.PerformClick()
                                              End Sub)
        Clicar(j.mnuEditarEliminarGrup)
        j.Close()

        Assert.Equal(1, MsgBoxes.Vistos.Count)
        Assert.Equal("Venda", ConsultaActual("SELECT AscDescripció FROM AssentCap WHERE AscNúmero = 1"))
        Assert.Equal(1L, CLng(ConsultaActual("SELECT Count(*) FROM AssentCap")))
        ' The two lines left are those of Venda; the two lines of Compra went with their entry.
        Assert.Equal(2L, CLng(ConsultaActual("SELECT Count(*) FROM AssentDet")))
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "572000001")
        ' 572000001 had H 100 from Compra and D 30 from Venda; once Compra is gone, its debit is
        ' 30 and its credit is 0.
        Assert.Equal("30 0", xC.ComDeure(13) & " " & xC.ComHaver(13))
        xC.Carregar(LaActual, "629000001")
        Assert.Equal(0.0, xC.ComDeure(13))
    End Sub

    ' Arxius > Assentaments > Modificar > Exportar, onto a predefined entry of three lines, an entry
    ' whose lines have no cost centre or document (null, as older files hold them): the predefined
    ' entry then holds the entry's two lines.
    <Fact>
    Public Sub ExportarAssentamentAUnPredefinit()
        zPredefinit("Venda", {"430000001", "D", "=[N1] x 1,21"}, {"700000001", "H", "[n1]"}, {"477000001", "H", "=[N1] x 0,21"})
        CrearAssentament(LaActual.DataInici.AddDays(9), "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        ' A plain connection nulls both columns directly, so the export meets lines with no cost
        ' centre and no document.
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = "UPDATE AssentDet SET AsdCentreCost = Null, AsdControl = Null"
            xCmd.ExecuteNonQuery()
        End Using
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        j.dgvAssentaments.CurrentCell = j.dgvAssentaments.Rows(0).Cells("AscNúmero")
        Dim xCursor As Cursor = Nothing
        QuanSObri(Of frmAssentamentFitxa)(
            Sub(c)
                ' OnDoubleClick is invoked on the picker's grid through reflection to choose its
                ' current row, the only predefined entry there.
                QuanSObri(Of frmAssentamentsPredefTria)(Sub(t) GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.dgv1, {EventArgs.Empty}))
                ' The two answers are used in order by the two questions Exportar asks, which is
                ' why two messages are counted afterwards.
                Respostes.Enqueue(DialogResult.No)
                Respostes.Enqueue(DialogResult.Yes)
                c.btnExportar.PerformClick()
                ' The cursor is read after the export returns, to check that the busy cursor was
                ' reset.
                xCursor = c.Cursor
            End Sub)
        Clicar(j.mnuEditarModificar)
        j.Close()

        Assert.Equal(2, MsgBoxes.Vistos.Count)
        Assert.Equal(Cursors.Default, xCursor)
        Assert.Equal(2L, CLng(ConsultaActual("SELECT Count(*) FROM PreAssentDet")))
        ' The predefined entry's former three formula lines are replaced by the entry's two lines,
        ' with their amounts as plain numbers.
        Assert.Equal("629000001 D 100", ConsultaActual("SELECT PreAsdCompte & ' ' & PreAsdDH & ' ' & PreAsdImport FROM PreAssentDet WHERE PreAsdLínia = 1"))
        Assert.Equal("572000001 H 100", ConsultaActual("SELECT PreAsdCompte & ' ' & PreAsdDH & ' ' & PreAsdImport FROM PreAssentDet WHERE PreAsdLínia = 2"))
    End Sub

    ' Arxius > Assentaments > Modificar > Eliminar línia on a sale's VAT line: its VAT record goes
    ' with it, and the question is the only message.
    <Fact>
    Public Sub EliminarLíniaDIvaEsborraElSeuRegistre()
        IvaTests.zFacturaEmesa("F-1", 100)
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        j.dgvAssentaments.CurrentCell = j.dgvAssentaments.Rows(0).Cells("AscNúmero")
        QuanSObri(Of frmAssentamentFitxa)(Sub(c)
                                              ' Row 2 is the third line of the sale, its VAT line.
                                              c.dgv1.CurrentCell = c.dgv1.Rows(2).Cells("AsdLínia")
                                              Respostes.Enqueue(DialogResult.Yes)
                                              c.mnuLíniaEliminar.PerformClick()
                                          End Sub)
        Clicar(j.mnuEditarModificar)
        j.Close()

        Assert.Equal(1, MsgBoxes.Vistos.Count)
        Assert.Equal(0L, CLng(ConsultaActual("SELECT Count(*) FROM IvaRep")))
        ' The sale's three lines become two.
        Assert.Equal(2L, CLng(ConsultaActual("SELECT Count(*) FROM AssentDet")))
    End Sub

    ' Arxius > Assentaments > Cercar by currency: the line in USD is found.
    <Fact>
    Public Sub CercarAssentamentsPerDivisa()
        Dim xCap = CrearAssentament(LaActual.DataInici.AddDays(9), "Compra", {"629000001", "D", 100.0}, {"572000001", "H", 100.0})
        ' The USD line has an amount of 0, so the entry stays balanced at 100 against 100.
        Dim xDet As New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = 3,
            .AsdCompte = "629000001", .AsdDH = "D", .AsdImport = 0, .AsdIdDivisa = "USD", .AsdDescripció = "Compra en dòlars"}
        Assert.True(xDet.CrearNouAssentDet())
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        Dim xTrobades As String() = Nothing
        QuanSObri(Of frmAssentamentsCercar)(Sub(f)
                                                f.optDivisa.Checked = True
                                                f.txtDivisa.Text = "USD"
                                                f.btnCercar.PerformClick()
                                                ' The descriptions are collected before the form is
                                                ' closed.
                                                xTrobades = f.dgv1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("xDescripció").Value)).ToArray()
                                                f.Close()
                                            End Sub)
        Clicar(j.mnuCercarAssentaments)
        j.Close()

        Assert.Empty(MsgBoxes.Vistos)
        Assert.Equal({"Compra en dòlars"}, xTrobades)
    End Sub

    ' The multi-journal option, with journal 01 besides the main one.
    Private Shared Sub zDiari01()
        ' The journal is inserted directly through a plain connection, and the option is then set
        ' on LaActual in memory.
        Using xConn = CType(Activator.CreateInstance(GwMissatges.Conexió.GetType(), LaActual.CadenaConnexió), Common.DbConnection), xCmd = xConn.CreateCommand()
            xConn.Open()
            xCmd.CommandText = "INSERT INTO Diaris (DiaId, DiaDescripció) VALUES ('01', 'Vendes')"
            xCmd.ExecuteNonQuery()
        End Using
        ' Tests that call this set the option back to False at their end.
        LaActual.OpcióMultiDiari = True
    End Sub

    ' Arxius > Assentaments > Moure, from the main journal, entry 1 of journal 01 (two lines) to the
    ' main journal (whose entry 1 has three lines): the question counts the lines of journal 01.
    <Fact>
    Public Sub MoureAssentamentsComptaLesLíniesDelDiariDOrigen()
        zDiari01()
        ' The main journal's entry 1 has three lines; the question must not count these.
        CrearAssentament(LaActual.DataInici.AddDays(9), "Compra", {"629000001", "D", 100.0}, {"472000001", "D", 21.0}, {"400000001", "H", 121.0})
        Dim xCap As New clsGwAssentCap With {.ClsComptabilitat = LaActual}
        ' Number 1 of journal 01, separate from the main journal's numbering.
        xCap.BuscarNouAscNúmero("01")
        xCap.AscData = LaActual.DataInici.AddDays(9)
        Assert.True(xCap.CrearNouAssentCap())
        For n = 1 To 2
            Assert.True(New clsGwAssentDet With {.clsAssentCap = xCap, .AsdIdCap = xCap.AscIdCap, .AsdLínia = n, .AsdCompte = "572000001", .AsdDH = "D", .AsdImport = 1}.CrearNouAssentDet())
        Next
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        QuanSObri(Of frmDiarisMoureAssentaments)(Sub(f)
                                                     f.comboOrigen.Text = f.comboOrigen.Items(1)
                                                     f.txtNúmeroA.Text = "1"
                                                     f.txtNúmeroZ.Text = "1"
                                                     ' No declines the move, so only the question text is
                                                     ' checked.
                                                     Respostes.Enqueue(DialogResult.No)
                                                     f.btnAcceptar.PerformClick()
                                                 End Sub)
        j.btnMoure.PerformClick()
        j.Close()
        LaActual.OpcióMultiDiari = False

        Assert.Equal(1, MsgBoxes.Vistos.Count)
        ' 2 lines, those of journal 01, not the 3 lines of the main journal's entry 1.
        Assert.StartsWith("Es traspassaran 1 assentaments 2 línies", MsgBoxes.Vistos(0))
    End Sub

    ' A job that posts asks for the journal with the active one, 01, chosen: accepted as it opens,
    ' 01 stays active.
    <Fact>
    Public Sub TriaDeDiariProposaElDiariActiu()
        zDiari01()
        LaActual.DiariActiuId = "01"
        ' Accepted without touching the choice, so the outcome is whatever the form proposed when
        ' it opened.
        QuanSObri(Of frmDiarisTria)(Sub(f) f.btnAcceptar.PerformClick())
        ' EscollirDiariActiu must return True when the form is accepted.
        Assert.True(EscollirDiariActiu(LaActual))
        LaActual.OpcióMultiDiari = False

        Assert.Equal("01", LaActual.DiariActiuId)
    End Sub

    ' Assentaments predefinits > Utilitats > Importar, from another accounting: the lines come over
    ' as they are there, with no box.
    <Fact>
    Public Sub ImportarPredefinitsDUnaAltraComptabilitat()
        zPredefinit("Venda", {"430000001", "D", "=[N1] x 1,21"}, {"700000001", "H", "[n1]"})
        ' The first accounting's path is kept before NovaComptabilitat makes another one current.
        Dim xOrigen = LaActual.Camí
        NovaComptabilitat("Empresa B SL")
        ' Recording restarts, so the setup of the second accounting is not counted.
        MsgBoxes.Vigilar()
        QuanSObri(Of frmAssentamentsPredefTria)(
            Sub(t)
                ' The import form opens from the picker's menu, so its handler is nested in the
                ' picker's handler.
                QuanSObri(Of frmAssentamentsPredefImport)(Sub(f)
                                                              TriarFitxer(f.OpenFileDialog1, xOrigen)
                                                              f.btnExplorar.PerformClick()
                                                              Respostes.Enqueue(DialogResult.Yes)
                                                              f.btnAcceptar.PerformClick()
                                                          End Sub)
                t.mnuUtilitatsImportar.PerformClick()
            End Sub)
        Clicar(mMenú.mnuArxiusAssentamentsPredefinits)

        Assert.Equal(1, MsgBoxes.Vistos.Count)
        Assert.Equal("Venda", ConsultaActual("SELECT PreAscDescripció FROM PreAssentCap"))
        ' The formula is kept as text, exactly as it was in the origin accounting.
        Assert.Equal("430000001 D =[N1] x 1,21", ConsultaActual("SELECT PreAsdCompte & ' ' & PreAsdDH & ' ' & PreAsdImport FROM PreAssentDet WHERE PreAsdLínia = 1"))
        Assert.Equal("700000001 H [n1]", ConsultaActual("SELECT PreAsdCompte & ' ' & PreAsdDH & ' ' & PreAsdImport FROM PreAssentDet WHERE PreAsdLínia = 2"))
    End Sub

    ' Arxius > Assentaments > Nou > Importar a predefined entry with formulas, n1 = 1.250,40: each line,
    ' validated in turn, moves its account's balance.
    <Fact>
    Public Sub PredefinitAmbFórmulesMouElsSaldos()
        zPredefinit("Venda", {"430000001", "D", "=[N1] x 1,21"}, {"700000001", "H", "[n1]"}, {"477000001", "H", "=[N1] x 0,21"})
        Clicar(mMenú.mnuArxiusAssentaments)
        Dim j = Application.OpenForms.OfType(Of frmAssentaments).Single()
        QuanSObri(Of frmAssentamentFitxa)(
            Sub(c)
                QuanSObri(Of frmAssentamentsPredefTria)(Sub(t)
                                                            ' With individual validation, each line opens its
                                                            ' own editor, hence the three editor handlers below.
                                                            t.chkValidacióIndividual.Checked = True
                                                            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t.dgv1, {EventArgs.Empty})
                                                        End Sub)
                QuanSObri(Of frmAssentamentsPredefParametres)(Sub(p)
                                                                  ' CStr uses the current culture, the same one the
                                                                  ' form uses when it reads the number back.
                                                                  p.txtN1.Text = CStr(1250.4)
                                                                  p.btnAcceptar.PerformClick()
                                                              End Sub)
                ' One handler per predefined line; each closes its line's editor with Sortir,
                ' which keeps that line.
                For i = 1 To 3
                    QuanSObri(Of frmAssentamentEdit)(Sub(e) e.btnSortir.PerformClick())
                Next
                ' The frmIvaRepEdit expected during the import is closed as soon as it opens.
                QuanSObri(Of frmIvaRepEdit)(Sub(x) x.Close())
                c.btnImportar.PerformClick()
            End Sub)
        Clicar(j.mnuEditarNou)
        j.Close()

        Assert.Empty(MsgBoxes.Vistos)
        Dim xC As New clsGwCompte
        xC.Carregar(LaActual, "430000001")
        ' 1250.40 × 1.21 = 1512.984, which is checked to two decimals as 1512.98; 1250.40 × 0.21 =
        ' 262.584 gives 262.58, and 1250.40 + 262.58 = 1512.98 balances the debit.
        Assert.Equal(1512.98, xC.ComDeure(13), 2)
        xC.Carregar(LaActual, "700000001")
        Assert.Equal(1250.4, xC.ComHaver(13), 2)
        xC.Carregar(LaActual, "477000001")
        Assert.Equal(262.58, xC.ComHaver(13), 2)
    End Sub

    ' Assentaments predefinits > Nou: in the editor, a double-click on a line's account opens the
    ' account picker, and a right-click on its description offers [a1].
    <Fact>
    Public Sub EditorDePredefinitsPerColumnes()
        Dim xSelector As Boolean
        Dim xDescripció As String = ""
        QuanSObri(Of frmAssentamentsPredefTria)(
            Sub(t)
                QuanSObri(Of frmAssentamentsPredef)(
                    Sub(p)
                        p.txtPreAscDescripció.Text = "Cobrament"
                        ' Nou adds row 0, the line used below.
                        p.tsbtnNou.PerformClick()
                        ' The handler only records that the account picker opened.
                        QuanSObri(Of frmComptesTria)(Sub(x) xSelector = True)
                        zDobleClic(p.dgvDet, "PreAsdCompte", 0)
                        p.dgvDet.CurrentCell = p.dgvDet.Rows(0).Cells("PreAsdDescripció")
                        ' OnCellMouseClick is invoked through reflection with the right button on
                        ' row 0's description cell, as a right-click there would be.
                        GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                            Invoke(p.dgvDet, {New DataGridViewCellMouseEventArgs(p.dgvDet.Columns("PreAsdDescripció").Index, 0, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))})
                        p.A1ToolStripMenuItem.PerformClick()
                        ' & "" turns a Nothing value into "", so the comparison works even when
                        ' the cell is empty.
                        xDescripció = p.dgvDet.Rows(0).Cells("PreAsdDescripció").Value & ""
                        p.btnSortir.PerformClick()
                    End Sub)
                t.mnuEditarNou.PerformClick()
            End Sub)
        Clicar(mMenú.mnuArxiusAssentamentsPredefinits)

        Assert.True(xSelector)
        ' The cell was empty, so the inserted text is " [a1]" with a leading space.
        Assert.Equal(" [a1]", xDescripció)
        Assert.Empty(MsgBoxes.Vistos)
    End Sub

End Class
