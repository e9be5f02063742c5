Imports CrystalDecisions.Shared

Public Class frmVencimPagaQuadre

    Private Sub frmVencimPagaQuadre_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim anivell
        Dim miCheckBoxColumn As DataGridViewCheckBoxColumn
        Dim aSituacions() As String

        ' Comboboxes de tall dels grups
        For Each anivell In LaActual.Nivells
            ' Only levels from 3 to 8 digits are offered as group cut lengths.
            If anivell > 2 And anivell < 9 Then comboLongGrup.Items.Add(anivell)
        Next
        ' The text is 3 even when 3 is not among the offered levels, and the user can type any
        ' value.
        comboLongGrup.Text = 3

        miCheckBoxColumn = New DataGridViewCheckBoxColumn

        ' situació dels efectes
        ' caplera del DataGridView
        lblSituacions.Text = "Situació dels efectes"

        With dgv1
            .Columns.Clear()
            .RowHeadersVisible = False
            .Rows.Clear()
            .RowTemplate.Height = 18
            ' ColumnCount = 1 creates the text column at index 0, so the checkbox becomes index 1.
            ' Rows.Add below depends on this order of status first, then flag.
            .ColumnCount = 1
            .Columns.Add(miCheckBoxColumn)
            .AllowUserToAddRows = False
        End With

        With dgv1.Columns.Item(0)
            .Name = "Situació"
            .HeaderText = "Situació"
            .Width = 55
            .ReadOnly = True
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgv1.Columns.Item(1)
            .Name = "Pagat"
            .HeaderText = "Pagat"
            .Width = 50
            .ReadOnly = False
        End With

        ' mostro la relació de Pendent de confeccionar... a Rebutjat, en aquest ordre.
        aSituacions = LaActual.VencimPagaSituacions
        If aSituacions IsNot Nothing Then
            For itx As Integer = 0 To aSituacions.Count - 1
                ' Non-empty statuses start marked as paid and an empty one starts unmarked.
                dgv1.Rows.Add(aSituacions(itx), aSituacions(itx) <> "")
            Next
        End If

        ' Any language other than CA or AN gets the Spanish texts.
        If PbIdiomaActual <> "CA" And PbIdiomaActual <> "AN" Then
            Me.Text = "Listado de comprobación de saldos"
            optNomésDesquadrats.Text = "Mostrar solo las cuentas descuadradas"
            optTotsAmbSaldo.Text = "Mostrar TODAS las cuentas de Proveedor con saldo"
            optMostrarNomésSaldo.Text = "Mostrar solo el saldo acumulado de la cuenta"
            optDetallarEfectes.Text = "Detallar los efectos que componen el saldo de la cuenta"
            btnLlistar.Text = Trad(btnLlistar.Tag, btnLlistar.Text, False)
            lblSubtotals.Text = "Subtotales de grupo a"
            lblDígits.Text = "dígitos"
            lblSituacions.Text = "Situación de los efectos"
            dgv1.Columns(0).HeaderText = "Situación"
            dgv1.Columns(1).HeaderText = "Pagado"
        End If
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim aCondSit As String
        Dim atxtSQL As String
        Dim aAdapter As OleDb.OleDbDataAdapter
        Dim aVencimPaga As DataTable
        Dim vRow As DataGridViewRow
        Dim VenPagDr As DataRow
        Dim aConnexió As OleDb.OleDbConnection = Nothing
        Dim infComptes() As DataRow
        Dim infEfectes() As DataRow
        Dim aParàmetres As New List(Of Object)

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Creació Base de dades Temporal: eliminem
            ' l'actual i en tornem a crear una d'efectivament
            ' buida
            If Not LaTemporal.CreaDbTemporal() Then
                ' Exit Sub skips the cursor reset at the end of the Try, so it is restored here.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' creo les columnes noves , o netejo les
            ' existents de la taula CarComprovSaldos
            ' per tal de precarregar-hi els efectes de les
            ' pòlisses no vençudes
            If Not LaTemporal.CarComprovSaldos_BuidariObrir() Then
                ' Exit Sub skips the cursor reset at the end of the Try, so it is restored here.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            lblProcésEnCurs.Text = "VencimPaga"
            lblProcésEnCurs.Refresh()

            ' "Where True" lets every checked status append " And ..." without a first-condition
            ' case. With nothing checked, every item is read.
            aCondSit = "Where True"
            ' generem dinàmicament la part de la condició de les
            ' diferents situacions marcades com a seleccionades
            For Each vRow In dgv1.Rows
                If vRow.Cells("Pagat").Value = True Then
                    ' afegeixo al String atxtSQL les condicions sobre
                    ' les situacions marcades com a "Pagat"
                    aCondSit += " And UCase(VenPagSituació & '') <> ?"
                    aParàmetres.Add(vRow.Cells("Situació").Value & "")
                End If
            Next

            ' PRIMER COMPTES
            ' creem el resultset dels clients efectes que no hagin
            ' estat marcats com a Pagats
            atxtSQL = "SELECT VenPagId, VenPagControl, VenPagProveidor, VenPagImport, VenPagSituació, ComDescripció, ComNif, ComDeure13-ComHaver13 as xSaldo " & _
                      "FROM VencimPaga LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi "
            atxtSQL += aCondSit

            ' Cal crear l'objecte Connection cada cop perquè 
            ' sinó el DataSet queda lligat amb la connexió
            ' establerta
            aConnexió = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            aConnexió.Open()

            ' el DataAdapter que omplirà l'objecte DataSet
            aAdapter = New OleDb.OleDbDataAdapter(atxtSQL, aConnexió)
            ' OLE DB ignores parameter names and binds by position, so values must be added in the
            ' same order as the ? placeholders were appended.
            For Each aValor As Object In aParàmetres
                aAdapter.SelectCommand.Parameters.AddWithValue("?", aValor)
            Next

            aVencimPaga = New DataTable
            aAdapter.Fill(aVencimPaga)

            ' cal inserir les linees corresponents als efectes amb saldo, del client
            ' corresponent a la taula temporal CarComprovSaldos 
            ' i posar les dades referents als efectes i al seu saldo
            For Each VenPagDr In aVencimPaga.Rows
                LaTemporal.CarComprovSaldosRow = LaTemporal.CarComprovSaldosTable.NewRow

                With LaTemporal.CarComprovSaldosRow
                    ' per no imprimir valors nuls al DataGrid cal que aquest
                    ' valor sigui un String
                    lblProcésEnCurs.Text = "VenPagId:" & VenPagDr("VenPagId") & "  " & VenPagDr("VenPagControl") & _
                                              "  " & VenPagDr("VenPagProveidor") & "  " & VenPagDr("VenPagSituació")
                    lblProcésEnCurs.Refresh()
                    ' trec el camp del compte del Saldo del client en la taula
                    ' CarComprovSaldos
                    .Item("ccCS_Compte") = VenPagDr("VenPagProveidor") & ""

                    .Item("ccCS_Descripció") = VenPagDr("ComDescripció") & ""
                    ' The LEFT JOIN leaves the account columns Null when the supplier has no
                    ' Comptes row. The balance then becomes 0 and the texts become empty.
                    .Item("ccCS_Saldo") = Math.Round(NullToZero(VenPagDr("xSaldo")), 2)
                    .Item("ccCS_Nif") = VenPagDr("ComNif") & ""
                    ' Longer control values are cut to 10 characters, not rejected.
                    .Item("ccCS_Serie") = Microsoft.VisualBasic.Left(VenPagDr("VenPagControl") & "", 10)
                    .Item("ccCS_Número") = VenPagDr("VenPagId")
                    .Item("ccCS_Efecte") = 0
                    ' Only the first character of the status is kept.
                    .Item("ccCS_Situació") = Microsoft.VisualBasic.Left(VenPagDr("VenPagSituació") & "", 1)
                    ' The item amount is stored with its sign reversed, for example 150.00 pending
                    ' becomes -150.00.
                    .Item("ccCS_Import") = -NullToZero(VenPagDr("VenPagImport"))
                End With

                LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                ' Each row is written to the temporary database at once. The rows stay in
                ' CarComprovSaldosTable so that the second pass can look up accounts already
                ' loaded.
                LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                LaTemporal.CarComprovSaldosTable.AcceptChanges()
            Next

            ' instal.lo aquests clients amb saldo

            aVencimPaga.Clear()
            aVencimPaga.Dispose()

            ' SEGON COMPTES DEL PLA
            ' creem el resultset amb saldos desquadrats pel què fa
            ' a comptes, no a pòlisses de venciment posterior.
            lblProcésEnCurs.Text = "Comptes"
            lblProcésEnCurs.Refresh()
            atxtSQL = "Select ComCodi, ComDescripció, ComNif, ComDeure13-ComHaver13 as xSaldo " & _
                      "from Comptes " & _
                      "Where (Left(ComCodi,2)='40' Or Left(ComCodi,2)='41') and ComDeure13 <> ComHaver13 " & _
                      "Order by ComCodi"


            aAdapter = New OleDb.OleDbDataAdapter(atxtSQL, aConnexió)

            aVencimPaga = New DataTable

            aAdapter.Fill(aVencimPaga)
            infComptes = aVencimPaga.Select()

            ' per cada compte inserim una línia en la taula 
            ' CarComprovSaldos amb el saldo del compte i com a
            ' data la d'avui, tot i que en fer l'assentament
            ' de pagament s'hauria de posar a la data de tancament
            ' de l'exercici
            Dim aCompte As String = ""
            Dim ultimAmpliClient As Boolean = False
            For i = 0 To infComptes.Count - 1
                aCompte = infComptes(i)("ComCodi")

                If Len(aCompte) = LaActual.NivellMaxLong Then
                    ultimAmpliClient = True

                Else
                    ' comprovo que d'un nivell a l'altre el compte estigui ampliat
                    ' a la dreta amb desenes, centenes, mileni etc. o sigui que o bé és
                    ' l'últim compte (pel BREAK) o bé el next és més curt
                    If i = infComptes.Count - 1 Then
                        ultimAmpliClient = True
                    Else
                        ' ho és més curt o igual. El tema del més curt no calia
                        ' comprovar-ho, però sí el de l'igual.
                        ultimAmpliClient = (Len(infComptes(i + 1)("ComCodi")) <= Len(aCompte))
                    End If
                End If
                If ultimAmpliClient Then
                    ' Abans de crear l'assentament de situació de l'efecte ho miro no estigui ja posat
                    ' com a quadrat
                    infEfectes = LaTemporal.CarComprovSaldosTable.Select("ccCS_Compte = '" & aCompte & "'")
                    If infEfectes.Count = 0 Then
                        LaTemporal.CarComprovSaldosRow = LaTemporal.CarComprovSaldosTable.NewRow

                        With LaTemporal.CarComprovSaldosRow
                            lblProcésEnCurs.Text = "ComCodi:" & aCompte
                            lblProcésEnCurs.Refresh()

                            .Item("ccCS_Compte") = aCompte
                            .Item("ccCS_Descripció") = infComptes(i)("ComDescripció") & ""
                            .Item("ccCS_Saldo") = Math.Round(infComptes(i)("xSaldo"), 2)
                            .Item("ccCS_Nif") = infComptes(i)("ComNif") & ""
                            .Item("ccCS_Serie") = ""
                            .Item("ccCS_Número") = 0
                            .Item("ccCS_Efecte") = 0
                            .Item("ccCS_Situació") = ""
                            .Item("ccCS_Import") = 0
                        End With

                        LaTemporal.CarComprovSaldosTable.Rows.Add(LaTemporal.CarComprovSaldosRow)
                        LaTemporal.CarComprovSaldosAdapter.Update(LaTemporal.CarComprovSaldosTable)
                        LaTemporal.CarComprovSaldosTable.AcceptChanges()
                    End If
                End If
            Next


            lblProcésEnCurs.Text = ""
            LaTemporal.TancarConnexió()
            lblProcésEnCurs.Visible = False
            ' fi de l'insert de les diferències de saldos de clients
            ' a la taula temporal CarComprovSaldos 

            Dim aForm As New frmCrViewer
            Dim aTableLogonInfos As New TableLogOnInfos
            Dim aTableLogonInfo As New TableLogOnInfo
            Dim aConnectionInfo As New ConnectionInfo
            Dim aTable As CrystalDecisions.CrystalReports.Engine.Table
            Dim compteMinMax(1) As String

            ' Ubicació de la Database
            ' la Database Members és la que genera el DataSet del Crystal
            ' que obra mediant l'objecte ParameterField
            With aConnectionInfo
                .DatabaseName = LaTemporal.Camí
            End With

            ' Asigna el nom del informe (que ha d'estar a la carpeta del exe)
            aForm.mCryRpt.Load(Application.StartupPath & "\ccQuadreCartera.rpt")


            ' Tenir present que en aquest Informe, el ccQuadreCartera,
            ' s'utilitza un altre report, el CarComprovSaldos, com a taula
            ' ccQuadreCartera i CarComprovSaldos provenen de la mateixa DataBase.

            For Each aTable In aForm.mCryRpt.Database.Tables
                ' Every table of the report is pointed at the temporary database that was just
                ' filled.
                aTableLogonInfo = aTable.LogOnInfo
                aTableLogonInfo.ConnectionInfo = aConnectionInfo
                aTable.ApplyLogOnInfo(aTableLogonInfo)
            Next

            compteMinMax = LaActual.CompteMinMax

            ' li passem com a paràmetres dos intervals de compte
            ' començant pel primer, CompteMin i acabant pel segon,
            ' CompteMax

            PasParamCR(aForm.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(aForm.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(aForm.mCryRpt, "pNomésDiferències", optNomésDesquadrats.Checked)
            PasParamCR(aForm.mCryRpt, "pDetallarEfectes", optDetallarEfectes.Checked)
            ' Val returns 0 for non-numeric text, so an invalid entry reaches the report as 0.
            PasParamCR(aForm.mCryRpt, "pLongGrup", Val(comboLongGrup.Text))

            With aForm.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = aForm.mCryRpt
                .Refresh()
            End With

            aForm.Text = aForm.Text & ":  " & Me.Text
            aForm.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            LaTemporal.TancarConnexió()
            MsgBox(ex.Message)
        Finally
            If aConnexió IsNot Nothing Then aConnexió.Dispose()
        End Try

    End Sub
End Class
