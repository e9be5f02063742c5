' Handles the main MDI form's menu and toolbar commands for the customer portfolio, the current
' company's utilities and the toolbar shortcuts. Most commands create a modal dialog, show it and
' dispose it. A few commands attach a shared default form instance as an MDI child instead, and
' use the menu item's Checked flag to choose between showing that form and focusing it. Several
' portfolio entries first call zAccedirCarteraTancada, which asks for confirmation when LaActual
' carries a portfolio status and stores an accepted answer in LaActual. The largest handler turns
' rows of the old VencimCobr table into one invoice and one effect each, then deletes only the
' rows whose effect was created.
Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

#Region "CARTERA CLIENTS"

    ''' <summary>
    ''' Reads every VencimCobr row into memory and creates, for each row, an invoice in series "@"
    ''' and then a single effect linked to it. It collects the ids of the rows whose effect was
    ''' created, reports the count, and after a second confirmation deletes just those ids on a
    ''' writable connection. Declining either prompt, or creating no effect, leaves VencimCobr
    ''' unchanged.
    ''' </summary>
    Private Sub mnuCCHeretarVencimCobr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCHeretarVencimCobr.Click

        ' Created empty here so the Catch block can test its State even when the failure happens
        ' before a real connection is opened.
        Dim pConn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim pSQL As String, pMissatge As String
        Dim pVVFacNúmero As Long, pFacConsultor As clsGwCCFactura
        Dim pEfeConsultor As clsGwCCEfecte
        Dim pEfecte As Long, pComptador As Long
        Dim pComandE As OleDb.OleDbDataAdapter, tbVenciment As DataTable
        ' Holds VenCobId values in row order and is the only input to the delete loop below.
        Dim pTraspassats As New List(Of Object)
        Try
            ' When the second value returned is 0, the handler leaves without asking anything.
            If LaActual.VencimCobrMinMaxId(1) = 0 Then Exit Sub

            ' Each message carries the Catalan text, then the Spanish text after the {ES} marker,
            ' and the whole string goes to Trad.
            pMissatge = Trad("Encara hi ha venciments a l'antiga taula VencimCobr." & vbCrLf &
                             "Voleu incorporar-los TOTS a la cartera ?" &
                             "{ES}Todavía existen vencimientos en la antigua tabla VencimCobr." & vbCrLf &
                             "Desea incorporarlos TODOS a la cartera ?")
            If MsgBox(pMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            pFacConsultor = New clsGwCCFactura
            pEfeConsultor = New clsGwCCEfecte
            pEfecte = 0
            pComptador = 0
            ' Numbering continues from the last number found for series "@". If that number is
            ' 120, the first row gets 121 and the next row gets 122.
            pVVFacNúmero = pFacConsultor.BuscarÚltimFacNúmero(LaActual, "@")

            ' Obrim la connexió i recuperem els venciments de VencimCobr
            '------------------------------------------------------------
            pSQL = "Select * From VencimCobr"
            ' Reading uses the read-only connection string, and the later delete uses
            ' CadenaConnexió.
            pConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            pConn.Open()
            pComandE = New OleDb.OleDbDataAdapter(pSQL, pConn)
            tbVenciment = New DataTable
            ' All rows are loaded before any invoice is written. The read connection stays open
            ' until after the loop.
            pComandE.Fill(tbVenciment)

            ' Buidar runs once, not once per row. The same two objects are reused for every row,
            ' so each row depends on the With blocks below to set the fields it needs.
            pEfeConsultor.Buidar()
            pFacConsultor.Buidar()
            pFacConsultor.ClsComptabilitat = LaActual

            Dim pTotal As Long = tbVenciment.Rows.Count
            For Each myRow As DataRow In tbVenciment.Rows

                ' Anem a buscar cada venciment en VencimCobr i el passem 
                '--------------------------------------------------------
                pComptador = pComptador + 1
                ' Shows progress such as "(3 / 250)" followed by the row's client, date, amount,
                ' control and status.
                ToolStripStatusLabel1.Text = "(" & CStr(pComptador) & " / " & CStr(pTotal) & ")  " & myRow.Item("VenCobClient") & " " &
                                                                                                        myRow.Item("VenCobData") & " " &
                                                                                                        myRow.Item("VenCobImport") & " " &
                                                                                                        myRow.Item("VenCobControl") & " " &
                                                                                                        myRow.Item("VenCobSituació")
                ' The loop runs on the UI thread without yielding, so Refresh is what makes each
                ' progress text actually paint.
                StatusStrip1.Refresh()

                ' The number advances even when CrearNovaFactura fails, so a number that failed is
                ' not reused in this run.
                pVVFacNúmero = pVVFacNúmero + 1
                With pFacConsultor
                    .FacSerie = "@"
                    .FacNúmero = pVVFacNúmero
                    ' A value that is not a date falls back to today, and the same rule applies to
                    ' the due date and the status date below.
                    .FacData = IIf(IsDate(myRow.Item("VenCobData")), myRow.Item("VenCobData"), Today())
                    .FacClient = myRow.Item("VenCobClient")
                    .FacGrup = ""
                    ' The row amount becomes the invoice total and also the amount of its single
                    ' effect.
                    .FacImportTotal = myRow.Item("VenCobImport")
                    .FacAgent = ""
                    ' Appending "" turns a null column into an empty string before the assignment.
                    .FacObservacions = myRow.Item("VenCobControl") & ""
                    .FacAsdIdDet = -1
                End With
                ' An effect is attempted only for an invoice that was created, and FacId is read
                ' only after this call returns True.
                If pFacConsultor.CrearNovaFactura(LaActual) Then
                    With pEfeConsultor
                        .ClsFactura = pFacConsultor
                        .CarFactura = pFacConsultor.FacId
                        ' Each migrated invoice gets exactly one effect, number 1, carrying the
                        ' full amount.
                        .CarFacturaEfecte = 1
                        .CarImport = myRow.Item("VenCobImport")
                        .CarVenciment = IIf(IsDate(myRow.Item("VenCobVenciment")), myRow.Item("VenCobVenciment"), Today())
                        .CarFormaPaga = ""
                        ' Status is reduced to its first character in upper case, so "cobrat"
                        ' becomes "C" and a null status becomes "".
                        .CarSituació = UCase(Strings.Left(myRow.Item("VenCobSituació") & "", 1))
                        .CarDataSituació = IIf(IsDate(myRow.Item("VenCobDataSituació")), myRow.Item("VenCobDataSituació"), Today())
                        ' The observations are split at 60 characters. A 75-character text puts
                        ' characters 1–60 here and characters 61–75 in CarObservacions2. Text of
                        ' 60 characters or fewer leaves CarObservacions2 empty.
                        .CarObservacions = Strings.Left(myRow.Item("VenCobObservacions") & "", 60)
                        .CarObservacions2 = Mid(myRow.Item("VenCobObservacions") & "", 61)
                        .CarImpagat = False
                        .CarCCBanc = myRow.Item("VenCobBanc") & ""
                        If .CrearNouEfecte Then
                            ' Only created effects are counted, and only their old rows are
                            ' deleted later. An invoice whose effect fails is not included in the
                            ' total reported later.
                            pEfecte = pEfecte + 1
                            pTraspassats.Add(myRow.Item("VenCobId"))
                        End If
                    End With
                End If
            Next

            ' Clears the progress text once the loop ends. The read connection, adapter and table
            ' are released only on this normal path.
            ToolStripStatusLabel1.Text = ""
            StatusStrip1.Refresh()
            pConn.Close()
            pConn.Dispose()
            pComandE.Dispose()
            tbVenciment.Dispose()

            ' With zero created effects, nothing is reported and nothing is deleted.
            If pEfecte > 0 Then
                pMissatge = "S'han traspassat #1 efectes de l'antiga a la nova cartera." &
                            "{ES}Han sido traspasados #1 efectos de la antigua a la nueva cartera."
                ' The #1 marker is replaced after Trad, so it must appear in both language parts.
                pMissatge = Replace(Trad(pMissatge), "#1", CStr(pEfecte))
                MsgBox(pMissatge, vbOKOnly)

                pMissatge = "Ara s'eliminaran els #1 registres traspassats de la taula obsoleta d'efectes a cobrar.{ES}" &
                            "Ahora se eliminarán los #1 registros traspasados de la tabla obsoleta de efectos a pagar."
                ' The count shown is pEfecte: the delete below removes only the rows whose effect
                ' was created, and the others stay in VencimCobr.
                pMissatge = Replace(Trad(pMissatge), "#1", CStr(pEfecte))
                ' Choosing Cancel keeps every row in VencimCobr, including the migrated ones, and
                ' leaves the menu entry as it was.
                If MsgBox(pMissatge, MsgBoxStyle.OkCancel) = vbOK Then
                    ' The delete needs the normal connection string rather than the read-only one
                    ' used for reading.
                    pConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                    pConn.Open()
                    ' Only the rows transferred above are removed, one by one by id.
                    pSQL = "Delete From VencimCobr Where VenCobId = ?"
                    Dim pCmd As New OleDb.OleDbCommand(pSQL, pConn)
                    ' OleDb binds "?" placeholders by position, so the parameter name is only a
                    ' label. The initial 0 is replaced before every execution.
                    Dim pParId = pCmd.Parameters.AddWithValue("@VenCobId", 0)
                    ' Each id is deleted separately. If one delete throws, the ids already deleted
                    ' stay deleted, the rest remain, and the Catch block closes whichever
                    ' connection is open.
                    For Each pId As Object In pTraspassats
                        pParId.Value = pId
                        pCmd.ExecuteNonQuery()
                    Next
                    pConn.Close()
                    pConn.Dispose()
                    ' Hiding the entry prevents the migration from being offered again during this
                    ' session once the old table has been emptied; rows not transferred keep it shown.
                    Me.mnuCCHeretarVencimCobr.Visible = LaActual.VencimCobrMinMaxId()(1) <> 0
                End If

            End If

        Catch ex As Exception
            ' The error text joins the form name, the method name and the exception message.
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' State is nonzero when the connection is not Closed. That can be either the read
            ' connection or the delete connection, depending on where the failure happened.
            If pConn.State Then pConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A checked menu item marks the default form instance as already open, so the form is only
    ''' focused. Otherwise the form is made a child of this MDI form, shown, and the item is
    ''' checked.
    ''' </summary>
    Private Sub mnuCCFacturesIEfectesACobrar_Click_1(sender As Object, e As EventArgs) Handles mnuCCFacturesIEfectesACobrar.Click
        Try
            ' The access check runs before the form is touched, so a refusal leaves the menu state
            ' unchanged.
            If Not zAccedirCarteraTancada() Then Exit Sub
            If mnuCCFacturesIEfectesACobrar.Checked Then
                frmCCCarteraTria.Focus()
            Else
                frmCCCarteraTria.MdiParent = Me
                frmCCCarteraTria.Show()
                mnuCCFacturesIEfectesACobrar.Checked = True
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Like the next three handlers, this one passes the portfolio access check before opening its
    ''' dialog.
    ''' </summary>
    Private Sub mnuCCAgentsComercials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCAgentsComercials.Click
        If Not zAccedirCarteraTancada() Then Exit Sub

        Dim pCT As New frmCCAgents
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly once the dialog returns.
        pCT.ShowDialog()
        pCT.Dispose()
    End Sub

    Private Sub mnuCCCobraments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCCobraments.Click
        If Not zAccedirCarteraTancada() Then Exit Sub

        Dim pB As New frmCCCobraments
        pB.ShowDialog()
        pB.Dispose()
    End Sub

    Private Sub mnuCCRemesesRebutsCobrament_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCRemesesRebutsCobrament.Click
        If Not zAccedirCarteraTancada() Then Exit Sub

        Dim pFRB As New frmCCRemeses
        pFRB.ShowDialog()
        pFRB.Dispose()
    End Sub

    Private Sub mnuCCRemesesRebutsDescompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCRemesesRebutsDescompte.Click

        If Not zAccedirCarteraTancada() Then Exit Sub

        Dim pD As New frmCCDescomptes
        pD.ShowDialog()
        pD.Dispose()
    End Sub

    ''' <summary>
    ''' This handler and the next four open their dialogs without calling zAccedirCarteraTancada.
    ''' </summary>
    Private Sub mnuCCBaixaCobramentDescomptats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCBaixaCobramentDescomptats.Click
        Dim pD As New frmCCBaixaCobramentDescomptats
        pD.ShowDialog()
        pD.Dispose()
    End Sub

    Private Sub mnuCCXecs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCXecs.Click
        Dim pD As New frmCCXecs
        pD.ShowDialog()
        pD.Dispose()
    End Sub

    Private Sub mnuCCXecsIngrés_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCXecsIngrés.Click
        Dim pD As New frmCCXecsIngressos
        pD.ShowDialog()
        pD.Dispose()
    End Sub

    Private Sub mnuCCImpagats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCImpagats.Click
        Dim pD As New frmCCImpagats
        pD.ShowDialog()
        pD.Dispose()
    End Sub

    Private Sub mnuCCEliminacióAntics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCEliminacióAntics.Click
        ' The unnamed instance exists only inside the With block, where it is shown and then
        ' disposed.
        With New frmCCEliminacióAntics
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Prompts for the account code in a loop. An unknown code reports an error and asks again,
    ''' answering No asks again, and blank input or Cancel ends the loop without saving.
    ''' </summary>
    Private Sub mnuCCCompteEfectesDescomptats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCCompteEfectesDescomptats.Click

        Try
            Dim pCompte As String, pMissatge As String
            Dim pC As New clsGwCompte
            Do
                ' The stored value is re-read on each pass, so after a rejection the prompt shows
                ' the saved account rather than the last entry typed.
                pCompte = LaActual.CarCliCompteEfectesDescomptats
                pCompte = Trim(InputBox(Trad("Entreu el codi del compte d'Efectes Descomptats" &
                                             "{ES}Entre el código de la cuenta de Efectos Descontados"), "", pCompte))
                If pCompte <> "" Then
                    pC.Carregar(LaActual, pCompte)
                    ' An empty ComCodi after Carregar is taken to mean that the code matched no
                    ' account.
                    If pC.ComCodi = "" Then
                        MsgBox(pCompte & " : " & Trad(9.031, "El compte no existeix"), MsgBoxStyle.Exclamation)
                    Else
                        pMissatge = Trad("Voleu establir el compte: {ES}Desea establecer la cuenta: ") & fCR(2) &
                                    pCompte & " " & pC.ComDescripció & fCR(2) &
                                    Trad("per als Efectes Descomptats de Clients ?" &
                                    "{ES}para los Efectos Descontados de Clientes ?")
                        If MsgBox(pMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            LaActual.CarCliCompteEfectesDescomptats = pCompte
                            ' The property updates the value held in memory, and DesarClau
                            ' persists it under the named key.
                            LaActual.DesarClau("DadCarCliCompteEfectesDescomptats", pCompte)
                            Exit Do
                        End If
                    End If
                Else
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as the account prompt above, but without a lookup: any non-blank series
    ''' is offered for confirmation.
    ''' </summary>
    Private Sub mnuCCSèrieAgrupacióEfectes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuCCSèrieAgrupacióEfectes.Click

        Try
            Dim pSèrie As String, pMissatge As String

            Do
                pSèrie = LaActual.CarCliSèrieAgrupació
                pSèrie = Trim(InputBox(Trad("Entreu la Sèrie per defecte per a la creació de nous efectes d'agrupació" &
                                            "{ES}Entre la Serie por defecto para la creación de nuevos efectos de agrupación"), "", pSèrie))
                ' The input is trimmed, cut to 10 characters and upper-cased. For example, "
                ' serieagrupada1" becomes "SERIEAGRUP".
                pSèrie = UCase(Strings.Left(pSèrie, 10))

                If pSèrie <> "" Then
                    pMissatge = Trad("Voleu establir la sèrie:  #" &
                                    "com a sèrie per defecte per als nous efectes agrupats ?" &
                                    "{ES}Desea establecer la serie:  #" &
                                    "como serie por defecto para los nuevos efectos agrupados ?")
                    ' The "#" marker is replaced after Trad with the series followed by fCR(2), so
                    ' the series sits on its own line.
                    pMissatge = Replace(pMissatge, "#", pSèrie & fCR(2))
                    If MsgBox(pMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        LaActual.CarCliSèrieAgrupació = pSèrie
                        LaActual.DesarClau("DadCarCliSèrieAgrupació", pSèrie)
                        Exit Do
                    End If
                Else
                    Exit Do
                End If

            Loop
        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuCCExportacióEfectes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuCCExportacióEfectes.Click
        Dim pEE As New frmCCExportarEfectesCartera
        pEE.ShowDialog()
        pEE.Dispose()
    End Sub

    ''' <summary>
    ''' Warns that the transfer will lock the current portfolio, with No as the default button. The
    ''' transfer dialog opens only on Yes.
    ''' </summary>
    Private Sub mnuCCTraspassarCarteraExercici_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuCCTraspassarCarteraExercici.Click

        Try
            Dim pMissatge As String
            pMissatge = "Aquest procés traspassarà la informació de cartera a una altra comptabilitat" & fCR(1) &
                        "que hagi estat oberta a partir d'aquesta." & fCR(2) &
                        "Un cop fet el traspàs, la cartera actual quedarà bloquejada i" & fCR(1) &
                        "marcada com a TRASPASSADA." &
                        "{ES}Este proceso traspasará la información de cartera a otra contabilidad" & fCR(1) &
                        "que haya sido abierta a partir de esta." & fCR(2) &
                        "Una vez completado el traspaso, la cartera actual quedará bloqueada y" & fCR(1) &
                        "marcada como TRASPASADA."
            pMissatge = Trad(pMissatge) & fCR(2) & Trad(202.001, "Voleu continuar ?")
            If MsgBox(pMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                With New frmCCTraspassarCarteraExercici
                    .ShowDialog()
                    .Dispose()
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    Private Sub mnuAmortitzacions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuAmortitzacions.Click
        Dim pAmort As New frmAmortitzacions
        pAmort.ShowDialog()
        pAmort.Dispose()
    End Sub

#Region "Utilitats de l'Actual"

    Private Sub mnuUtilsActualImportarTxtKais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuUtilsActualImportarTxtKais.Click
        Dim pK As New frmImportarTxtKais
        pK.ShowDialog()
        pK.Dispose()
    End Sub

    Private Sub mnuUtilsActualImportacióAssentamentsExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuUtilsActualImportacióAssentamentsExcel.Click
        Dim pE As New frmImportarExcelAssent
        pE.ShowDialog()
        pE.Dispose()
    End Sub

    Private Sub mnuUtilsActualCopiarEnziparEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuUtilsActualCopiarEnziparEnviar.Click
        Dim pC As New frmCopiarEnziparEnviar
        pC.ShowDialog()
        pC.Dispose()
    End Sub

    Private Sub mnuUtilsActualAssignacioComptesEspecials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuUtilsActualAssignacioComptesEspecials.Click

        Dim pComptesEsp As New frmAssignacioComptesEspecials
        pComptesEsp.ShowDialog()
        pComptesEsp.Dispose()
    End Sub

    ''' <summary>
    ''' After the dialog closes, and only when pbTriatBoolean is set, refreshes this window from
    ''' LaActual: the language, the menus, the logo labels, the title, the recent list and the
    ''' background colour.
    ''' </summary>
    Private Sub mnuUtilsActualCaracterístiques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuUtilsActualCaracterístiques.Click
        Dim pActualC As New frmComptabActualCaracterístiques
        Try
            pActualC.ShowDialog()
            pActualC.Dispose()
            If pbTriatBoolean Then
                pbIdiomaActual = LaActual.Idioma
                zActivarMenú(True)
                pbfrmlogo.lblEmpresaNom.Text = LaActual.Nom
                ' The title is the form's Tag, twenty spaces, then the company name.
                Text = Me.Tag & Space(20) & LaActual.Nom

                pbfrmlogo.ToolTip1.SetToolTip(pbfrmlogo.lblEmpresaNom, LaActual.Camí)
                pbfrmlogo.lblExercici.Text = Trad(19, "Exercici") & ": " & LaActual.AnyInici
                ' When the financial year does not start in month 1, it spans two calendar years,
                ' so the label shows the start year, a dash and the start year plus one.
                If LaActual.MesInici <> 1 Then pbfrmlogo.lblExercici.Text = pbfrmlogo.lblExercici.Text & " - " & LaActual.AnyInici + 1
                If LaActual.OpcióRecents Then
                    ' The path is moved to the front of the recent list only when it is not
                    ' already first.
                    If pbClsRecentsMenú.Recents(0) <> LaActual.Camí Then
                        pbClsRecentsMenú.RecentsAnotarAlPrimer(LaActual.Camí)
                    End If
                End If
                ' ColorFons holds a Win32 colour value, which is converted to a .NET Color here.
                pbfrmlogo.BackColor = ColorTranslator.FromWin32(LaActual.ColorFons)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuUtilsActualTeclesDeFunció_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuUtilsActualTeclesDeFunció.Click
        Dim pTeclesEsp As New frmTeclesDeFunció
        pTeclesEsp.ShowDialog()
        pTeclesEsp.Dispose()
    End Sub

    Private Sub mnuImportacióFacturesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuUtilsActualImportacióFacturesExcel.Click
        Dim pE As New frmImportarExcelFactures
        pE.ShowDialog()
        pE.Dispose()
    End Sub

    Private Sub mnuImportarDadesFiscalsIComplementàries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuUtilsActualImportarDadesFiscalsIComplementàries.Click

        Dim pE As New frmImportarExcelDadesFiscals
        pE.ShowDialog()
        pE.Dispose()
    End Sub

#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Each toolbar button calls the same routine as its menu entry, so both paths behave
    ''' identically.
    ''' </summary>
    Private Sub TS1btnComptes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TS1btnComptes.Click
        zPlaDeComptes()
    End Sub

    Private Sub TS1btnAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TS1btnAssentaments.Click
        zAssentaments()
    End Sub

    Private Sub TS1btnExtractes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TS1btnExtractes.Click
        zExtracteIndividual()
    End Sub

    Private Sub TS1btnCentresdeCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TS1btnCentresdeCost.Click
        ' Calls the menu handler directly and passes the toolbar's sender and arguments through.
        mnuArxiusCentresDeCost_Click(sender, e)
    End Sub

#End Region

#Region "Utilitats"

    ''' <summary>
    ''' Opens the reaccumulation dialog only when zAvísFormularisOberts(False) returns False. It
    ''' uses the default form instance, which is not disposed here.
    ''' </summary>
    Private Sub mnuReacumularAssentaments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuReacumularAssentaments.Click

        If Not zAvísFormularisOberts(False) Then
            frmReacumulació.ShowDialog()
        End If
    End Sub

    Private Sub mnuCanviMassiuCodiComptesExcel_Click(sender As Object, e As EventArgs) Handles mnuCanviMassiuCodiComptesExcel.Click
        ' Shows the default instance modally and does not dispose it afterwards.
        frmCanviCodiComptesExcel.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses a wait cursor around the call that hands the address to the system.
    ''' </summary>
    Private Sub mnuUtilitatsInstallarComponentCrystalReportsnet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles mnuUtilitatsInstallarComponentCrystalReportsnet.Click

        Cursor = Cursors.WaitCursor
        Dim pURLMsi As String = "http://www.software-vendor.example/downloads/CRRuntime_32bit_13_0_29.msi"
        ' ObrirAmbElSistema hands the URL to the default browser, so the download opens there. The
        ' wait cursor covers only this call.
        ObrirAmbElSistema(pURLMsi)
        Cursor = Cursors.Default

    End Sub

    Private Sub ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarAssentamentsDeContaPlusEnFormatDeTextToolStripMenuItem.Click
        Dim pFrm As New frmImportarContaPlus
        pFrm.ShowDialog()
        pFrm.Dispose()
    End Sub
#End Region

#Region "Subrutines"

    ''' <summary>
    ''' Follows the same Checked/Focus pattern as the portfolio selector. The menu item's Checked
    ''' flag stands for whether the default frmComptes instance is already open.
    ''' </summary>
    Private Sub zPlaDeComptes()
        Try

            If mnuArxiusPlaDeComptes.Checked Then
                frmComptes.Focus()
            Else
                frmComptes.MdiParent = Me
                frmComptes.Show()
                mnuArxiusPlaDeComptes.Checked = True
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the status is blank, when access was already granted, on Yes, or if an
    ''' exception occurs, because the result is set to True before the Try. Only an explicit No
    ''' returns False.
    ''' </summary>
    Private Function zAccedirCarteraTancada() As Boolean
        ' Retorna TRUE si es pot accedir.
        zAccedirCarteraTancada = True
        Try

            If LaActual.CarCliSituació <> "" Then
                If Not LaActual.xPermísAccésCarteraTancada Then
                    Dim pMsg As String = ""
                    ' "T" and "P" each get their own text, and any other code is shown inside
                    ' brackets.
                    Select Case LaActual.CarCliSituació
                        Case "T"
                            pMsg = "La Cartera d'aquesta comptabilitat ja ha estat TANCADA." &
                                    "{ES}La Cartera de esta contabilidad ya ha sido CERRADA."
                        Case "P"
                            pMsg = "La Cartera d'aquesta comptabilitat encara no hi ha estat traspassada." &
                                    "{ES}La Cartera de esta contabilidad aún no ha sido traspasada."
                        Case Else
                            pMsg = "La Cartera d'aquesta comptabilitat està en situació [" & LaActual.CarCliSituació & "]." &
                                    "{ES}La Cartera de esta contabilidad está en situación [" & LaActual.CarCliSituació & "]."
                    End Select
                    pMsg = Trad(pMsg) & fCR(1)
                    pMsg = pMsg & Trad("Segur que hi voleu accedir ?" &
                                       "{ES}Seguro que desea acceder a ella ?")
                    ' On No, an Escape keystroke is sent to the active window. On Yes,
                    ' xPermísAccésCarteraTancada is set, so later portfolio entries skip this
                    ' question.
                    If MsgBox(pMsg, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        zAccedirCarteraTancada = False
                        SendKeys.Send("{ESC}")
                    Else
                        LaActual.xPermísAccésCarteraTancada = True
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function
#End Region

End Class
