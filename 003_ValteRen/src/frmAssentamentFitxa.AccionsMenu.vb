' Handles the menu and toolbar actions of the journal entry form: deleting a whole entry and
' renumbering the later ones in the same journal, creating a new entry, and inserting, appending,
' editing and deleting detail lines. Each toolbar button forwards to the matching menu handler.
' Deletions first check the lock date and locked auxiliaries, then remove auxiliaries and reverse
' account totals with AcumularAssentament(-1) before deleting rows. Line creation reloads the grid
' at the new line and opens the editor through mnuLíniaModificar_Click, which can chain on to the
' next line. zDesarIReacumular needs mClsAssentCapOld to hold the header as it was before editing,
' which zCopiarClsDadesActualClsOld fills.
Imports System.Reflection
Imports System.Data.OleDb
Imports CrystalDecisions.Crystalreports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the whole entry shown in the form. The steps run in this order: lock date check,
    ''' locked auxiliaries check, user confirmation, then for each grid line remove its auxiliaries
    ''' and subtract its totals, delete the header, shift later numbers down by one and close the
    ''' form. Any exception shows a message and closes the connection if it is still open.
    ''' </summary>
    Private Sub mnuAssentamentEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssentamentEliminar.Click


        Dim sql As String
        Dim sStr As String
        Dim cnostre As New OleDbConnection
        Dim daSql As New OleDbDataAdapter
        Dim dtsql As New DataTable
        Dim bError As Boolean
        Dim bEsbrinant As Boolean
        Dim lAsdIdDet As Long
        Dim dLínia As Double
        Dim sTipus As String
        Dim clsAssentDet As clsGwAssentDet
        Dim cmdDel As OleDbCommand
        Dim nr As Integer
        Dim cbSql As OleDbCommandBuilder


        Try


            ' Only runs when a lock date is set. Deleting this entry moves every later number in
            ' the same journal down by one, so any later entry dated on or before the lock date
            ' would be renumbered while locked. For example, deleting entry 10 when entry 11 is
            ' dated before the lock date aborts with a message naming 11.
            If LaActual.DataBloqueig <> pbDataBuida Then
                ' The read-only connection is enough here because this step only runs a SELECT.
                cnostre = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                cnostre.Open()

                sql = "SELECT AscNúmero, AscData FROM AssentCap WHERE AscNúmero > " & mClsAssentCap.AscNúmero _
                       & " And AscData  <= " & aSqlDate(LaActual.DataBloqueig, True) _
                       & " And AscDiari & ''" & " = " & aSqlString(mClsAssentCap.AscDiari, False)

                bError = False
                Cursor = Cursors.WaitCursor
                daSql = New OleDbDataAdapter(sql, cnostre)
                dtsql = New DataTable()
                daSql.Fill(dtsql)
                Cursor = Cursors.Default

                If dtsql.Rows.Count > 0 Then
                    ' The message quotes the first returned row; the query has no ORDER BY, so
                    ' that is not necessarily the lowest number.
                    sStr = Trad(6110.116, "Aquesta eliminació suposaria la renumeració d'algún registre bloquejat.", False) & "  num." & dtsql.Rows(0).Item("AscNúmero") & fCR(2) _
                        & Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig
                    Cursor = Cursors.Default
                    MsgBox(sStr, MsgBoxStyle.Exclamation)
                    bError = True
                    daSql.Dispose()
                    dtsql.Dispose()
                    cnostre.Close()
                    cnostre.Dispose()
                    Exit Sub
                End If

                daSql.Dispose()
                dtsql.Dispose()
                cnostre.Close()
                cnostre.Dispose()

            End If


            'Comproven si es pot esborrar.  NO Pot tenir cap compta bloquejada 
            If zHiHaAuxiliarsBloquejats(-1) Then
                bError = True
                Exit Sub
            End If

            'Preguntem per assegurar-nos
            sStr = Trad(1352.011, "Al esborrar la totalitat de l'assentament,", False) & fCR(1) _
                 & Trad(1352.012, "caldrà renumerar els assent. posteriors.", False) & fCR(2) _
                 & Trad(1352.013, "Segur que voleu esborrar tot l'assentament ?", False)

            ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
            If MsgBox(sStr, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2,
                      Trad(1350.15, "Esborrar tot l'assentament", False)) = MsgBoxResult.No Then Exit Sub


            bEsbrinant = True
            lblEliminant.Text = Trad("Eliminant{ES}Eliminando", "", False) & "....."
            lblEliminant.Visible = True
            lblEliminant.Refresh()


            clsAssentDet = New clsGwAssentDet
            Cursor = Cursors.WaitCursor

            ' For each grid line, the detail is loaded by its key, its auxiliaries are removed,
            ' and AcumularAssentament(-1) takes its amount out of the account totals; lines with
            ' an empty account are skipped for totals.
            For Each r As DataGridViewRow In dgv1.Rows
                lAsdIdDet = r.Cells("AsdIdDet").Value
                dLínia = r.Cells("AsdLínia").Value
                sTipus = r.Cells("AsdTipus").Value & ""
                ' The same detail object is reused for every row, so its header context is set
                ' again before each Carregar.
                clsAssentDet.clsAssentCap.ClsComptabilitat = mClsAssentCap.ClsComptabilitat
                clsAssentDet.Carregar(lAsdIdDet, Nothing)

                zEsborrarAuxiliars(lAsdIdDet, sTipus)
                If clsAssentDet.AsdCompte <> "" Then clsAssentDet.AcumularAssentament(-1)

            Next


            ' The full connection string (not the read-only one) is needed for the DELETE and the
            ' later UPDATE.
            cnostre = New OleDbConnection(LaActual.CadenaConnexió)
            cnostre.Open()

            ' - Esborrar tota la capçalera
            cmdDel = New OleDbCommand
            ' Only the header row is deleted here, by its key.
            sql = "DELETE FROM AssentCap WHERE AscIdCap = " & mClsAssentCap.AscIdCap
            cmdDel = New OleDbCommand(sql, cnostre)
            nr = cmdDel.ExecuteNonQuery()

            cnostre.Close()


            ' - Renumerar els que segueixen

            lblEliminant.Text = Trad(1352.002, "Renumerant", False) & "....."
            lblEliminant.Refresh()
            cnostre = New OleDbConnection(LaActual.CadenaConnexió)
            cnostre.Open()

            ' Picks up every later entry of the same journal in number order. Each one is
            ' decremented by one: with 9, 10, 11, 12 and 10 deleted, 11 becomes 10 and 12 becomes
            ' 11, closing the gap. AscIdCap must be in the select list so that OleDbCommandBuilder
            ' can build the UPDATE keyed on it.
            sql = "SELECT AscIdCap, AscNúmero FROM AssentCap WHERE AscNúmero > " & mClsAssentCap.AscNúmero _
                & " AND AscDiari & ''" & " = " & aSqlString(mClsAssentCap.AscDiari, False) & " ORDER BY AscNúmero"
            daSql = New OleDbDataAdapter(sql, cnostre)
            dtsql = New DataTable()
            daSql.Fill(dtsql)

            cbSql = New OleDbCommandBuilder(daSql)
            daSql.UpdateCommand = cbSql.GetUpdateCommand

            For Each rr As Object In dtsql.Rows
                rr("AscNúmero") -= 1
            Next

            ' Update sends one UPDATE for each modified row, using the generated command.
            daSql.Update(dtsql)
            dtsql.AcceptChanges()

            'FI
            Cursor = Cursors.Default
            lblEliminant.Visible = False
            cnostre.Close()
            cnostre.Dispose()
            daSql.Dispose()
            dtsql.Dispose()
            ' The entry no longer exists, so the form closes after a successful deletion.
            Me.Close()

        Catch ex As Exception
            If cnostre.State = ConnectionState.Open Then cnostre.Close()
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Creates a new entry and first asks BuscarNouAscNúmero for the next number in the active
    ''' journal. If the current entry has no lines, the user may reuse it instead of creating a new
    ''' one. A new entry dated on or before the lock date is moved to the day after the lock date,
    ''' or refused when that day would fall past the period end.
    ''' </summary>
    Private Sub mnuAssentamentNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAssentamentNou.Click
        Try
            Dim clsAssentCap As New clsGwAssentCap
            Dim bCrearAssent As Boolean
            Dim sStr As String
            Dim lAscNúmero As Long
            Dim bEratBuit As Boolean


            clsAssentCap.ClsComptabilitat = LaActual

            ' -Busquem un nou Número per Capçalera
            clsAssentCap.BuscarNouAscNúmero(LaActual.DiariActiuId, True, Nothing)

            bCrearAssent = False
            bEratBuit = False

            If dgv1.Rows.Count = 0 Then

                lAscNúmero = txtAscNúmero.Text

                'Si bloqueig de moviments = data última sense Comptabilitzar
                If Not IsNothing(LaActual.DataBloqueig) Then

                    'Si data del que estem creant és anterior al bloqueig, canviem la data del
                    'que creem a la data de bloqueig
                    If clsAssentCap.AscData <= LaActual.DataBloqueig Then
                        bEratBuit = True
                        ' For example, with a lock date of 31 March and a period end of 31
                        ' December, the new entry gets 1 April. If the lock date equals DataFi,
                        ' there is no later day in the period, so the method stops.
                        If LaActual.DataBloqueig < LaActual.DataFi Then
                            clsAssentCap.AscData = LaActual.DataBloqueig
                            clsAssentCap.AscData = clsAssentCap.AscData.AddDays(1)
                        Else
                            MsgBox(Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & fCR(2) & LaActual.DataBloqueig)
                            Exit Sub
                        End If

                    End If
                End If
                ' Reuse is offered only when the date was not moved. When it was moved,
                ' bCrearAssent stays False and a new entry is created.
                If Not bEratBuit Then


                    sStr = Trad(1350.162, "L'últim assentament (#) és buit. Voleu utilitzar-lo com a nou assentament ?", False)
                    ' The # placeholder is replaced with the current entry's number taken from
                    ' txtAscNúmero.
                    sStr = Replace(sStr, "#", lAscNúmero)

                    If MsgBox(sStr, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        bCrearAssent = True
                    End If
                End If

            End If

            ' A Yes answer leaves bCrearAssent True, so nothing is created and the form stays on
            ' the empty entry. Otherwise the header is created, its key goes into mAscIdCap,
            ' header and lines are reloaded, and the binding source moves to the last record.
            If Not bCrearAssent Then
                clsAssentCap.CrearNouAssentCap()
                ' -Actualitzem la Var. Pública amb el cIScript
                mAscIdCap = clsAssentCap.AscIdCap

                zCarregarAssenCap()

                zCarregarAssentament()

                BS_AssentCap.MoveLast()

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the current grid line. It checks that line's auxiliaries for locks, then asks for
    ''' confirmation showing entry/line number, account, description and formatted amount.
    ''' </summary>
    Private Sub mnuLíniaEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLíniaEliminar.Click


        Dim sStr As String
        Dim rCurrentRow As DataGridViewRow
        Dim mLíniaIdDet As Long

        Dim dblLínia As Double
        Dim sTipus As String

        Try

            If Not IsNothing(dgv1.CurrentRow) Then

                rCurrentRow = dgv1.CurrentRow
                ' - Agafem el valor de la clau de la línia a esborrar. AsdIdDet
                mLíniaIdDet = rCurrentRow.Cells("AsdIdDet").Value
                dblLínia = rCurrentRow.Cells("AsdLínia").Value
                sTipus = rCurrentRow.Cells("AsdTipus").Value & ""

                ' - Comproven si es pot esborrar.  NO Pot tenir cap compta bloquejada
                If zHiHaAuxiliarsBloquejats(mLíniaIdDet) Then
                    Exit Sub
                End If


                sStr = Trad(18.001, "Assent.", False) & " : " & txtAscNúmero.Text & " / " & dblLínia & fCR(2) _
                             & Trad(9, "Compte", False) & " : " & rCurrentRow.Cells("AsdCompte").Value & " · " & rCurrentRow.Cells("ComDescripció").Value _
                             & fCR(2) & Trad(11, "Import", False) & " : " & Format(rCurrentRow.Cells("AsdImport").Value, LaActual.NumFormat) _
                             & fCR(3) _
                             & Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False)

                If MsgBox(sStr, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then


                    Dim clsAssentDet As New clsGwAssentDet

                    clsAssentDet.clsAssentCap.ClsComptabilitat = mClsAssentCap.ClsComptabilitat
                    clsAssentDet.Carregar(mLíniaIdDet, Nothing)

                    ' Auxiliaries are removed before the line itself is deleted (the VAT ones
                    ' unmark the line); account totals only once the line is deleted.
                    zEsborrarAuxiliars(mLíniaIdDet, sTipus)

                    ' Totals are subtracted only after EliminarAsdLinia reports success, so a
                    ' failed delete leaves them intact. On failure, mAsdIdDet keeps the line key
                    ' so the reload stays on it; on success it is cleared.
                    If mClsAssentCap.EliminarAsdLinia(mLíniaIdDet, dblLínia, True, Nothing) Then
                        mAsdIdDet = 0

                        If clsAssentDet.AsdCompte <> "" Then
                            clsAssentDet.AcumularAssentament(-1)
                        End If

                    Else
                        mAsdIdDet = mLíniaIdDet
                    End If

                    ' mEliminant is True only while the grid reloads near the deleted line's
                    ' number, so other code in the form can tell this reload apart from normal
                    ' ones.
                    mEliminant = True
                    zCarregarDGV(CInt(dblLínia))
                    mEliminant = False

                End If

                rCurrentRow = Nothing

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try



    End Sub

    Private Sub mnuLíniaInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLíniaInsertar.Click
        Try


            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            Dim cnostre As New OleDbConnection(LaActual.CadenaConnexió)
            cnostre.Open()
            Dim cmdUpdate As OleDbCommand
            Dim sql As String
            Dim nr As Integer
            Dim iLínia As Integer
            ' The inner Finally closes the connection even if the UPDATE fails; the outer Catch
            ' then reports the error.
            Try
            iLínia = dgv1.CurrentRow.Cells("AsdLínia").Value
            sql = "UPDATE AssentDet SET AsdLínia = AsdLínia+1 WHERE AsdIdCap= " & mClsAssentCap.AscIdCap _
                & " AND AsdLínia >=" & iLínia
            cmdUpdate = New OleDbCommand(sql, cnostre)
            nr = cmdUpdate.ExecuteNonQuery()
            Finally
            cnostre.Close()
            End Try

            Dim clsAssentDet As New clsGwAssentDet
            With clsAssentDet
                .Buidar()
                .AsdIdCap = mClsAssentCap.AscIdCap
                .AsdLínia = iLínia
                .clsAssentCap = mClsAssentCap

                ' pbTriat is zeroed before CrearNouAssentDet, and whatever value it holds
                ' afterwards is taken as the new line's key.
                pbTriat = 0
                .CrearNouAssentDet(Nothing)
                mAsdIdDet = pbTriat
            End With

            zCarregarDGV(iLínia)


            ' Once the grid is reloaded, the editor opens directly on the new line if the grid has
            ' a current cell.
            If Not IsNothing(dgv1.CurrentCell) Then
                mnuLíniaModificar_Click(sender, e)
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the current line, then reloads the grid at that line number. The
    ''' dialog is read-only when the line has locked auxiliaries, and editable when mVolemModificar
    ''' is set by the toolbar. A line that stopped being provisional (AsdTipus "0") during the edit
    ''' moves the cursor to the next row, and the editor opens again there if that row is still
    ''' provisional.
    ''' </summary>
    Private Sub mnuLíniaModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLíniaModificar.Click
        ' - Es cridada en el moment d'insertar una línia nova que volem editar. En aquest cas
        ' - Són paràmetres de treball

        Dim lAsdIdDet As Long
        Dim lLínia As Long


        If IsNothing(dgv1.CurrentRow) Then Exit Sub

        ' - Agafem el valor de la clau de la línia a modificar. AsdIdDet
        lAsdIdDet = dgv1.CurrentRow.Cells("AsdIdDet").Value
        lLínia = dgv1.CurrentRow.Cells("AsdLínia").Value

        ' Captured before the dialog so the check after the reload can detect whether the edit
        ' changed the type.
        mProvisional = ((dgv1.CurrentRow.Cells("AsdTipus").Value & "") = "0")

        mAsdIdDet = lAsdIdDet
        With New frmAssentamentEdit

            If zHiHaAuxiliarsBloquejats(lAsdIdDet) Then .mNomesLectura = True
            If mVolemModificar Then .mModificar = True
            .mClsAssentCap = mClsAssentCap
            .mAsdIdDet = lAsdIdDet
            .ShowDialog()
            .Dispose()

        End With

        zCarregarDGV(CInt(lLínia))


        If Not IsNothing(dgv1.CurrentRow) Then

            dgv1.Focus()


            If mProvisional And (dgv1.CurrentRow.Cells("AsdTipus").Value & "") <> "0" Then
                'Fem que es posicioni a la línia de contrapartida per entrar-la seguit (si és del cas, i no la introducció de línia de comptes)
                If dgv1.CurrentRow.Index < dgv1.Rows.Count - 1 Then

                    dgv1.CurrentCell = dgv1.Rows(dgv1.CurrentRow.Index + 1).Cells("AsdCompte")

                    If (dgv1.CurrentRow.Cells("AsdTipus").Value & "") = "0" Then
                        mnuLíniaModificar_Click(sender, e)
                    End If

                End If

                If dgv1.CurrentRow.Index = dgv1.Rows.Count - 1 Then
                    pbValidacióPredefContínua = False
                End If
            Else

                'la nova línia s'ha de posar seguida, sense saltar-se la cta. de contrapartida
                If pbAutoNovaLínia Then
                    ' The flag is cleared before calling mnuLíniaNova_Click, whose own editor run
                    ' ends back here; otherwise lines would keep being added.
                    pbAutoNovaLínia = False
                    mnuLíniaNova_Click(sender, e)
                Else
                    ' Si no posem aquestes línies es marquen els valors per defecte de les cel·les
                    ' En teoria ja estarien marcats els valors amb els paràmetres

                End If
                'NO podem posar cap altra línia (no saltem a la línia següent)  aquí, perque fa un bucle. 
            End If

        End If


    End Sub

    ''' <summary>
    ''' Only shows an informational message saying that lines are reordered by dragging them with
    ''' the mouse.
    ''' </summary>
    Private Sub mnuLíniaMoure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLíniaMoure.Click

        Dim sStr As String

        sStr = "Per canviar la posició d'una línia dins l'assentament, simplement arrastreu-la amb el ratolí a la nova posició desitjada.{ES}Para cambiar la posición de una linea dentro del asiento, simplemente debe arrastrarla con el ratón a la nueva posición deseada."
        MsgBox(Trad(sStr, "", False), MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Appends a line numbered one past the last (UltimAsdLinia + 1), so no renumbering is needed.
    ''' Otherwise it uses the same creation and editor path as the insert handler.
    ''' </summary>
    Private Sub mnuLíniaNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLíniaNova.Click

        Try
            Dim dblLínia As Double
            'Última línia del detall
            dblLínia = mClsAssentCap.UltimAsdLinia(Nothing) + 1
            Dim clsAssentDet As New clsGwAssentDet
            With clsAssentDet
                .Buidar()
                .AsdIdCap = mClsAssentCap.AscIdCap
                .AsdLínia = dblLínia
                .clsAssentCap = mClsAssentCap
                pbTriat = 0
                .CrearNouAssentDet(Nothing)
                mAsdIdDet = pbTriat
            End With

            zCarregarDGV(CInt(dblLínia))

            If Not IsNothing(dgv1.CurrentCell) Then
                mnuLíniaModificar_Click(sender, e)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub tsbtnAssentamentEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAssentamentEliminar.Click
        mnuAssentamentEliminar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the diary listing limited to this entry: the from and to numbers are both set to the
    ''' current number, the journal is fixed, and those inputs are disabled.
    ''' </summary>
    Private Sub tsbtnAssentamentImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAssentamentImprimir.Click

        Dim frmLlistat As New frmDiariLlistat
        With frmLlistat
            .mClsComptabilitat = mClsComptabilitat
            .comboDiaris.Visible = False
            .mNúmeroA = mClsAssentCap.AscNúmero
            .txtNúmeroA.Enabled = False
            .mNúmeroZ = mClsAssentCap.AscNúmero
            .txtNúmeroZ.Enabled = False
            .mDiari = txtAscDiari.Text
            .ShowDialog()
            frmLlistat.Dispose()
        End With

    End Sub

    Private Sub tsbtnAssentamentNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnAssentamentNou.Click
        mnuAssentamentNou_Click(sender, e)
    End Sub

    Private Sub tsbtnLíniaEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLíniaEliminar.Click
        mnuLíniaEliminar_Click(sender, e)
    End Sub

    Private Sub tsbtnLíniaInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLíniaInsertar.Click
        mnuLíniaInsertar_Click(sender, e)
    End Sub

    Private Sub tsbtnLíniaModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLíniaModificar.Click
        ' Set only for the duration of the call, including any nested editor calls it chains into;
        ' the menu path leaves it False.
        mVolemModificar = True
        mnuLíniaModificar_Click(sender, e)
        mVolemModificar = False
    End Sub

    Private Sub tsbtnLíniaMoure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLíniaMoure.Click
        mnuLíniaMoure_Click(sender, e)

    End Sub

    Private Sub tsbtnLíniaNova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnLíniaNova.Click
        mnuLíniaNova_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shows the opening or closing type selector based on the entry date. On the period start
    ''' date, item 0 is shown for AscTipus "O" and item 1 otherwise. On the period end date, items
    ''' 0, 1 and 2 match "", "R" and "T", and any other value leaves the text unchanged. If start
    ''' and end dates are equal, both combos show.
    ''' </summary>
    Private Sub zVisualitzarTipus()

        Try

            ComboObertura.Visible = False
            ComboTancament.Visible = False
            lblTipus.Visible = False

            If mClsAssentCap.AscData = LaActual.DataInici Then
                If mClsAssentCap.AscTipus = "O" Then
                    ComboObertura.Text = ComboObertura.Items(0)

                Else
                    ComboObertura.Text = ComboObertura.Items(1)

                End If
                ComboObertura.Visible = True
                lblTipus.Visible = True

            End If

            If mClsAssentCap.AscData = LaActual.DataFi Then
                ComboTancament.Visible = True

                lblTipus.Visible = True

                Select Case mClsAssentCap.AscTipus
                    Case ""
                        ComboTancament.Text = ComboTancament.Items(0)
                    Case "R"
                        ComboTancament.Text = ComboTancament.Items(1)
                    Case "T"
                        ComboTancament.Text = ComboTancament.Items(2)
                End Select

            End If


        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the header; if Desar returns False, nothing is re-accumulated. On success, each grid
    ''' line is reloaded, subtracted once with the old date and type, and added once with the new
    ''' ones. This makes a change of date or type move the line's totals. It requires
    ''' zCopiarClsDadesActualClsOld to have run before the edit.
    ''' </summary>
    Private Sub zDesarIReacumular()
        ' - Renacumulem el saldo, ja que els no visibles també els volem recalcular

        Dim cAsdDet As clsGwAssentDet
        Dim lAcumulats As Long
        Dim lTotals As Long
        Try


            If mClsAssentCap.Desar(LaActual) Then

                cAsdDet = New clsGwAssentDet
                lAcumulats = 0
                Cursor = Cursors.WaitCursor
                lTotals = dgv1.Rows.Count

                For Each r As DataGridViewRow In dgv1.Rows

                    cAsdDet.clsAssentCap.ClsComptabilitat = mClsAssentCap.ClsComptabilitat

                    cAsdDet.Carregar(r.Cells("AsdIdDet").Value, Nothing)

                    ' During the -1 pass, the detail's header carries the values from before the
                    ' edit; during the +1 pass, it carries the saved values.
                    cAsdDet.clsAssentCap.AscData = mClsAssentCapOld.AscData
                    cAsdDet.clsAssentCap.AscTipus = mClsAssentCapOld.AscTipus
                    cAsdDet.AcumularAssentament(-1)

                    cAsdDet.clsAssentCap.AscData = mClsAssentCap.AscData
                    cAsdDet.clsAssentCap.AscTipus = mClsAssentCap.AscTipus
                    cAsdDet.AcumularAssentament(1)
                    lAcumulats += 1
                    ' Progress shows the count done out of the grid's row count, plus the key of
                    ' the line in process.
                    ToolStripStatusLabel1.Text = "(" & lAcumulats & " / " & lTotals & ")         Num AsdIdDet:  " & r.Cells("AsdIdDet").Value
                    StatusStrip1.Refresh()

                Next

                Cursor = Cursors.Default
                ToolStripStatusLabel1.Text = "-"

            End If


        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current header fields into mClsAssentCapOld. It must run before the header is
    ''' edited so that zDesarIReacumular can reverse totals using the old date and type.
    ''' </summary>
    Private Sub zCopiarClsDadesActualClsOld()
        Try

            With mClsAssentCapOld
                .AscData = mClsAssentCap.AscData
                .AscDescripció = mClsAssentCap.AscDescripció
                .AscDiari = mClsAssentCap.AscDiari
                .AscIdCap = mClsAssentCap.AscIdCap
                .AscNúmero = mClsAssentCap.AscNúmero
                .AscTipus = mClsAssentCap.AscTipus
                .ClsComptabilitat = mClsAssentCap.ClsComptabilitat
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
