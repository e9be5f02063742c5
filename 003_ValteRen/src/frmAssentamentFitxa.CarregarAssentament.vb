' Loads one accounting entry (header and detail lines) into this form, shows its debit and credit
' totals and any imbalance, and handles the grid, date and opening/closing combo events.
' zCarregarAssentament first works out the header id, loads mClsAssentCap, and then calls
' zCarregarDGV. zCarregarDGV reads the lines through a read-only OleDb connection into mGridTable
' and binds them to dgv1 via BS_DGV. The header object must be loaded before zCarregarDGV runs,
' because the totals and the query depend on it and on mAscIdCap. The date and combo handlers use
' the same order: snapshot with zCopiarClsDadesActualClsOld, change mClsAssentCap, then call
' zDesarIReacumular.
Imports System.Data.OleDb

Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves which entry to show. When only a detail line id is known (header id zero, detail id
    ''' positive), that detail is loaded first just to read its header id.
    ''' </summary>
    Private Sub zCarregarAssentament()
        Try
            ' pot ser ? : mAscIdCap = 0
            Dim xClsDet As clsGwAssentDet
            If mAscIdCap = 0 And mAsdIdDet > 0 Then
                xClsDet = New clsGwAssentDet : With xClsDet
                    ' The detail's header object receives the accounting context before Carregar
                    ' runs, so the load can reach the right books.
                    .clsAssentCap.ClsComptabilitat = mClsComptabilitat
                    .Carregar(mAsdIdDet)
                    mAscIdCap = .AsdIdCap
                End With
            End If

            ' The header is always reloaded from mAscIdCap. zCarregarDGV and the event handlers
            ' below read mClsAssentCap, so it must be set here before the grid is filled.
            mClsAssentCap = New clsGwAssentCap : mClsAssentCap.Carregar(mClsComptabilitat, mAscIdCap)
            With mClsAssentCap
                lblAscIdCap.Text = .AscIdCap
                ' Appending an empty string turns a null diary code into "" before the description
                ' lookup.
                txtAscDiari.Text = mClsComptabilitat.DiariDescripció(.AscDiari & "")
                txtAscNúmero.Text = .AscNúmero
                ' The picker keeps its current value when the stored date is the empty-date marker
                ' pbDataBuida.
                If .AscData <> pbDataBuida Then dtpAscData.Value = .AscData
                zVisualitzarTipus()
            End With
            ' -------------------------------
            'Voldrem renumerar línies ?
            ' pels futurs calia correlatives encara que no hi haigi llacunes (entre modificació i modificació)
            zCarregarDGV()
            Dim Dolent As Boolean = False
            Dim xLinia As Double = 1
            For Each xRow As DataRow In mGridTable.Rows
                If NullToZero(xRow("AsdLínia")) <> xLinia Then
                    Dolent = True
                    Exit For
                Else
                    xLinia += 1
                End If
            Next

            ' Renumbering happens only if the user answers Yes. The grid is then reloaded so it
            ' shows the new numbers.
            If Dolent Then
                If MsgBox(Trad(111, "ATENCIÓ !!") & vbCrLf _
                        & Trad(1353.001, "La numeració de les línies no sembla seguir un ordre correlatiu.") & fCR(1) _
                        & Trad(1353.002, "Voleu renumerar-les ?"),
                        MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    mClsAssentCap.RenumerarLiniesDetall(LaActual, mClsAssentCap.AscIdCap)
                    zCarregarDGV()
                End If
            End If

        Catch ex As Exception
            ' Errors are shown with the form and method name rather than rethrown, so the form
            ' stays open with whatever loaded before the failure.
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every header of the active diary, ordered by entry number, and binds them to
    ''' BS_AssentCap and its navigator. It shares mConn, mGridAdapt and mGridTable with
    ''' zCarregarDGV, so whichever method runs last leaves its own objects in those fields.
    ''' </summary>
    Private Sub zCarregarAssenCap()
        Try
            Dim mgridCom As String
            Dim mTotalDeure As Double = 0
            Dim mTotalHaver As Double = 0
            Dim mDesquadre As Double = 0

            'RecordCount fails with OleDb provider, so we use disconnected RS
            mConn = New OleDbConnection(mClsComptabilitat.CadenaConnexióReadOnly) : mConn.Open()

            ' In the Access SQL, AscDiari & '' turns a null diary into an empty string before it
            ' is compared with the active diary id.
            mgridCom = "SELECT * FROM AssentCap where AscDiari &'' = " & aSqlString(LaActual.DiariActiuId) & "order by AscNúmero"

            mGridAdapt = New OleDbDataAdapter(mgridCom, mConn)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            BS_AssentCap.DataSource = mGridTable
            BS_AssentCap.Filter = ""

            With BN_AssentCap
                .BindingSource = BS_AssentCap
            End With

            ' Fill has already copied the rows into the table, so the connection is closed right
            ' after binding.
            mConn.Close()

            mConn.Dispose()
            mGridAdapt.Dispose()
            mGridTable.Dispose()

        Catch ex As Exception
            ' On failure only the connection is released here; the error is reported rather than
            ' propagated.
            If mConn IsNot Nothing Then mConn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail lines of header mAscIdCap into dgv1 and refreshes the totals. When xLinia
    ''' is not -1, the row with that line number becomes current after loading.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xLinia As Integer = -1)
        Try
            Dim mgridCom As String
            Dim mTotalDeure As Double = 0
            Dim mTotalHaver As Double = 0
            Dim mDesquadre As Double = 0

            'RecordCount fails with OleDb provider, so we use disconnected RS
            mConn = New OleDbConnection(mClsComptabilitat.CadenaConnexióReadOnly) : mConn.Open()

            ' Both totals are computed by mClsAssentCap on the same open connection. The imbalance
            ' is rounded to two decimals, so 100.00 minus 99.999999 gives 0 and the imbalance
            ' label stays hidden.
            mTotalDeure = mClsAssentCap.TotalDeure(mConn)
            txtTotDeure.Text = Format(mTotalDeure, "#,0.00")
            mTotalHaver = mClsAssentCap.TotalHaver(mConn)
            txtTotHaver.Text = Format(mTotalHaver, "#,0.00")
            mDesquadre = Math.Round((mTotalDeure - mTotalHaver), 2)
            lblDesquadre.Text = Format(mDesquadre, "#,0.00")
            lblDesquadre.Visible = (mDesquadre <> 0)

            ' Each line is joined to its header, account, note, cost centre, budget and budget
            ' item. The RIGHT JOIN keeps lines whose account code has no match in Comptes. A 'D'
            ' line of 50 shows 50 under ImportDeure and null under ImportHaver; any other AsdDH
            ' value goes to ImportHaver. xSaldo is ComDeure13 minus ComHaver13, with nulls counted
            ' as 0. xHiHaNota is the note's first 200 characters, trimmed, or an empty string.
            mgridCom = "SELECT AssentDet.*, AssentCap.*, Comptes.ComDescripció, Comptes.ComNif, Centres.CenDescripció, " _
                & "pr.PreCodi, pa.ParCodi, " _
                & "IIf([AsdDH]='D',[AsdImport],Null) AS ImportDeure, " _
                & "IIf([AsdDH]='D',Null,[AsdImport]) AS ImportHaver, " _
                & "IIf(IsNull([ComDeure13]),0,[ComDeure13])-IIf(IsNull([ComHaver13]),0,[ComHaver13]) AS xSaldo, " _
                & "IIf(IsNull([AsdnNota]),'',Trim(Left([AsdnNota],200))) AS xHiHaNota " _
                & "FROM (((((AssentCap INNER JOIN (Comptes RIGHT JOIN AssentDet ON Comptes.ComCodi = AssentDet.AsdCompte) " _
                & "ON AssentCap.AscIdCap = AssentDet.AsdIdCap) " _
                & "LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet) " _
                & "LEFT JOIN Centres ON AssentDet.AsdCentreCost = Centres.CenCodi) " _
                & "LEFT JOIN Pressupost pr ON pr.PreId = AssentDet.PreId) " _
                & "LEFT JOIN Partides pa ON pa.ParId = AssentDet.PrePParId) " _
                & "WHERE AsdIdCap=" & mAscIdCap & " ORDER BY AsdLínia"

            mGridAdapt = New OleDbDataAdapter(mgridCom, mConn)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            BS_DGV.DataSource = mGridTable
            BS_DGV.Filter = ""

            dgv1.DataSource = BS_DGV
            dgv1.ReadOnly = True
            With BN_DGV
                .BindingSource = BS_DGV
            End With

            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' All columns are hidden first. Only the columns named below are shown, in the order
            ' listed, with mIdxCol giving each the next display position.
            For Each xColumn As DataGridViewColumn In dgv1.Columns
                xColumn.Visible = False
            Next
            Dim mIdxCol As Integer = 0
            With dgv1.Columns("AsdLínia") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 30 : .HeaderText = Trad(21.003, , True) : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With dgv1.Columns("AsdCompte") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 68 : .HeaderText = Trad(9, "Compte") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("ComDescripció") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 200 : .HeaderText = Trad(10, "Descripció") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("AsdDescripció") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 300 : .HeaderText = Trad(10, "Descripció") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("AsdControl") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 75 : .HeaderText = Trad(17, "Control") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("ImportDeure") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 75 : .HeaderText = Trad(27, "Deure") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00"
            End With
            With dgv1.Columns("ImportHaver") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 75 : .HeaderText = Trad(28, "Haver") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00"
            End With
            ' These currency columns are made visible and then set to OpcióDivisa, so they appear
            ' only when that option is on. The cost-centre, budget and budget-item columns follow
            ' OpcióCostos the same way.
            With dgv1.Columns("AsdIdDivisa") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 30 : .HeaderText = Trad(15, "Div.") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = mClsComptabilitat.OpcióDivisa
            End With
            With dgv1.Columns("AsdImportDivisa") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 71 : .HeaderText = Trad(16, "Import. Div.") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00"
                .Visible = mClsComptabilitat.OpcióDivisa
            End With
            With dgv1.Columns("AsdCentreCost") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 68 : .HeaderText = "C.C." : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = mClsComptabilitat.OpcióCostos
            End With
            With dgv1.Columns("PreCodi") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 68 : .HeaderText = Trad("Pressupost{ES}Presupuesto") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = mClsComptabilitat.OpcióCostos
            End With
            With dgv1.Columns("ParCodi") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 68 : .HeaderText = Trad("Partida") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = mClsComptabilitat.OpcióCostos
            End With

            With dgv1.Columns("AsdTipus") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 20 : .HeaderText = "tip" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("AsdVerificat") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 20 : .HeaderText = "v" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With dgv1.Columns("xHiHaNota") : .DisplayIndex = mIdxCol : mIdxCol += 1
                .Visible = True : .Width = 200 : .HeaderText = "Nota" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' With no target detail id, the first row's line cell is selected only if no row is
            ' current. Otherwise the row whose AsdIdDet equals mAsdIdDet is selected.
            If dgv1.Rows.Count > 0 Then
                If mAsdIdDet = 0 Then
                    If IsNothing(dgv1.CurrentRow) Then dgv1.CurrentCell = dgv1.Item(dgv1.Columns("AsdLínia").Index, 0)
                Else
                    For Each xRow As DataGridViewRow In dgv1.Rows
                        If xRow.Cells("AsdIdDet").Value = mAsdIdDet Then
                            dgv1.CurrentCell = xRow.Cells("AsdLínia")
                            Exit For
                        End If
                    Next
                End If
            End If

            mConn.Close()

            mConn.Dispose()
            mGridAdapt.Dispose()
            mGridTable.Dispose()

            ' This runs after the id-based positioning, so a line number passed by the caller
            ' overrides it.
            If xLinia <> -1 Then
                For Each xRow As DataGridViewRow In dgv1.Rows
                    If xRow.Cells("AsdLínia").Value = xLinia Then dgv1.CurrentCell = xRow.Cells("AsdLínia")
                Next
            End If

        Catch ex As Exception
            If mConn IsNot Nothing Then mConn.Dispose()
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
    End Sub

    ''' <summary>
    ''' Copies the current row's account code, account balance and cost-centre name into the side
    ''' boxes. Nothing is copied while mEliminant is set.
    ''' </summary>
    Private Sub dgv1_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If mEliminant Then Exit Sub
            If Not IsNothing(dgv1.CurrentRow) Then
                txtAsdCompte.Text = dgv1.CurrentRow.Cells("AsdCompte").Value() & ""
                txtSaldo.Text = Format(dgv1.CurrentRow.Cells("xSaldo").Value(), "#,0.00")
                txtNomCentre.Text = dgv1.CurrentRow.Cells("CenDescripció").Value() & ""
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rows whose AsdTipus is "0" are painted yellow. Appending "" makes a null type compare as
    ''' empty, so those rows keep the default colour.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try
            If dgv1.Rows(e.RowIndex).Cells("AsdTipus").Value() & "" = "0" Then
                e.CellStyle.BackColor = Color.Yellow : Exit Sub
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Enter or Return edits, Delete removes and Insert inserts, each only while the edit menu is
    ''' enabled. Down on an empty grid or on the last row offers to add a new line. Escape or Cancel
    ''' goes through the exit handler.
    ''' </summary>
    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Return
                e.Handled = True : If mnuEditar.Enabled Then mnuLíniaModificar_Click(sender, e) : Exit Sub
            Case Keys.Delete
                e.Handled = True : If mnuEditar.Enabled Then mnuLíniaEliminar_Click(sender, e) : Exit Sub
            Case Keys.Insert
                e.Handled = True : If mnuEditar.Enabled Then mnuLíniaInsertar_Click(sender, e) : Exit Sub
            Case Keys.Down
                If dgv1.Rows.Count = 0 Then
                    If MsgBox(Trad(21.004, "Voleu afegir una línia ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then tsbtnLíniaNova_Click(sender, e)
                Else
                    ' The offer appears only on the last row; Down on any other row simply moves
                    ' the selection.
                    If dgv1.CurrentRow.Index + 1 = dgv1.Rows.Count Then
                        If MsgBox(Trad(21.004, "Voleu afegir una línia ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then tsbtnLíniaNova_Click(sender, e)
                    End If
                End If
            Case Keys.Escape, Keys.Cancel
                mnuSortir_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' mVolemModificar is true only while the called handler runs and is reset afterwards. An empty
    ''' grid offers to add a line instead of editing.
    ''' </summary>
    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        mVolemModificar = True
        If dgv1.Rows.Count = 0 And tsbtnLíniaNova.Enabled Then
            If MsgBox(Trad(21.004, "Voleu afegir una línia ?"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then tsbtnLíniaNova_Click(sender, e)
        Else
            If mnuEditar.Enabled Then mnuLíniaModificar_Click(sender, e)
        End If
        mVolemModificar = False
    End Sub

    ''' <summary>
    ''' A single click on an empty grid behaves like a double-click, offering to add the first line.
    ''' </summary>
    Private Sub dgv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.Click
        If dgv1.Rows.Count = 0 And tsbtnLíniaNova.Enabled Then dgv1_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Checks a new entry date in this order: outside the fiscal year, on or before the lock date,
    ''' unchanged, then locked auxiliaries. Any rejection restores the stored header date, and only
    ''' a date that passes every check is saved.
    ''' </summary>
    Private Sub dtpAscData_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpAscData.LostFocus
        Try
            If mPrimeraActivació Then Exit Sub
            If Not LaActual.ÉsExercici(dtpAscData.Value) Then
                MsgBox(dtpAscData.Value & fCR() & Trad(8.014, "La data es fora de l'exercici." & fCR() &
                       LaActual.DataInici & "  -  " & LaActual.DataFi, True))
                dtpAscData.Value = mClsAssentCap.AscData
                Exit Sub
            ElseIf LaActual.DataBloqueig <> pbDataBuida Then
                ' A date equal to the lock date is rejected as well, because the test is <=.
                If dtpAscData.Value <= LaActual.DataBloqueig Then

                    lblDataBloqueig.Text = Trad("Data de bloqueig{ES}Fecha de bloqueo", , False) & ": " & LaActual.DataBloqueig
                    lblDataBloqueig.Visible = True

                    MsgBox("( " & dtpAscData.Value & " )" & fCR() & Trad(6110.111, "Data de bloqueig") & ": " & LaActual.DataBloqueig, MsgBoxStyle.Exclamation)
                    dtpAscData.Value = mClsAssentCap.AscData
                    dtpAscData.Focus()
                    Exit Sub
                End If
            End If

            If dtpAscData.Value = mClsAssentCap.AscData Then Exit Sub

            If zHiHaAuxiliarsBloquejats() Then
                dtpAscData.Value = mClsAssentCap.AscData : Exit Sub
            End If

            ' Snapshots the current data before AscData changes, following the copy, change, save
            ' order used by the combo handlers below.
            zCopiarClsDadesActualClsOld()

            mClsAssentCap.AscData = dtpAscData.Value

            ' Any date other than the fiscal year's first or last day clears AscTipus. For
            ' example, an entry typed "O" by the opening combo loses that type when its date moves
            ' off those days.
            If mClsAssentCap.AscData <> LaActual.DataFi And mClsAssentCap.AscData <> LaActual.DataInici Then mClsAssentCap.AscTipus = ""

            zDesarIReacumular()
            zVisualitzarTipus()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while mComboOberturaTancament is set. The first item sets the type to "O"; any
    ''' other item clears it.
    ''' </summary>
    Private Sub ComboObertura_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboObertura.SelectedIndexChanged
        Try
            If Not mComboOberturaTancament Then Exit Sub

            zCopiarClsDadesActualClsOld()
            mClsAssentCap.AscTipus = IIf(ComboObertura.SelectedItem = ComboObertura.Items(0), "O", "")
            zDesarIReacumular()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The first item clears the type, the second sets "R", and any later item sets "T".
    ''' </summary>
    Private Sub ComboTancament_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTancament.SelectedIndexChanged
        Try
            If Not mComboOberturaTancament Then Exit Sub

            zCopiarClsDadesActualClsOld()
            mClsAssentCap.AscTipus = IIf(ComboTancament.SelectedItem = ComboTancament.Items(0), "",
                                        IIf(ComboTancament.SelectedItem = ComboTancament.Items(1), "R", "T"))
            zDesarIReacumular()
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
