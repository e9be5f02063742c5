' Manages the journal entry form's detail grid and its side actions. Rows can be reordered by drag
' and drop, lines can be imported from or exported to a predefined template, and entries can be
' found by number. Dragging is split across three handlers that share fromIndex, dragRect and
' dragIndex: MouseDown records the pressed row, MouseMove starts the drag once the pointer leaves
' a small box, and DragDrop asks for confirmation and hands the move to MoureLiniaAssentament.
' Import and export both begin with TriaPredefinit, where a result of 0 means no template was
' chosen.
Option Explicit On

Imports System
Imports System.Data.OleDb

Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

#Region "Declaracions"

#End Region

#Region "Codi de cada control"

    Private Sub dgv1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv1.DragDrop

        Try

            ' The origin values are read from fromIndex, which MouseDown set. A drag only starts
            ' when that row index was not -1, because otherwise dragRect is empty.
            Dim AsdLíniaOr As Object = dgv1.Rows(fromIndex).Cells("AsdLínia").Value
            Dim AsdIdDetOr As Object = dgv1.Rows(fromIndex).Cells("AsdIdDet").Value

            Dim locPoint As Point

            ' DragEventArgs carries screen coordinates, so they are converted to grid client
            ' coordinates before HitTest can find the row under the drop point.
            locPoint = dgv1.PointToClient(New Point(e.X, e.Y))

            ' Get the bounds for the MouseDown click
            dragIndex = dgv1.HitTest(locPoint.X, locPoint.Y).RowIndex

            ' If the drag operation was a move then remove and insert the row.
            If dragIndex = -1 Then Exit Sub

            Dim x As String
            ' This is the destination line number. Lines are compared by their AsdLínia value, not
            ' by grid position.
            Dim AsdLíniaDest As Integer = dgv1.Rows(dragIndex).Cells("AsdLínia").Value

            ' Dropping a row onto a row with the same line number does nothing. The Move check
            ' holds here because DragOver always sets Move.
            If AsdLíniaOr <> AsdLíniaDest Then
                If e.Effect = DragDropEffects.Move Then

                    Dim rowToMove As DataGridViewRow = e.Data.GetData(GetType(DataGridViewRow))

                    x = Trad("Voleu moure la línia d'assentament #1 a la línia #2?{ES}Desea mover la linea de asiento #1 a la linea #2?", "", False)
                    x = Replace(Replace(x, "#1", AsdLíniaOr), "#2", AsdLíniaDest)

                    If MsgBox(x, vbYesNo) = MsgBoxResult.Yes Then
                        ' The origin detail id is passed along with both line numbers, so the
                        ' routine can tell which record is being moved.
                        MoureLiniaAssentament(AsdLíniaOr, AsdLíniaDest, AsdIdDetOr)
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox("dgv1_DragDrop" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgv1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv1.DragOver
        ' Move is offered for every position, which lets the drop handler's Move test pass
        ' wherever the row is released.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub dgv1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseDown
        ' Get the index of the item the mouse is below.
        fromIndex = dgv1.HitTest(e.X, e.Y).RowIndex

        ' HitTest returns -1 over headers or empty space. The rectangle is then cleared so that
        ' MouseMove cannot start a drag.
        If fromIndex > -1 Then
            ' Remember the point where the mouse down occurred. 
            ' The DragSize indicates the size that the mouse can move 
            ' before a drag event should be started.                
            Dim dragSize As Size = SystemInformation.DragSize

            ' Create a rectangle using the DragSize, with the mouse position being
            ' at the center of the rectangle.
            dragRect = New Rectangle(New Point(CInt(e.X - (dragSize.Width / 2)), _
                                               CInt(e.Y - (dragSize.Height / 2))), dragSize)
        Else
            ' Reset the rectangle if the mouse is not over an item in the grid.
            dragRect = Rectangle.Empty
        End If

    End Sub

    Private Sub dgv1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv1.MouseMove

        ' A bitwise test is used so the left button still counts when other buttons are held at
        ' the same time.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' If the mouse moves outside the rectangle, start the drag.

            ' Proceed with the drag and drop, passing in the list item.   
            If dragRect <> Rectangle.Empty AndAlso Not dragRect.Contains(e.X, e.Y) Then

                ' The row object itself is the drag data, and only the Move effect is allowed.
                dgv1.DoDragDrop(dgv1.Rows(fromIndex), DragDropEffects.Move)

            End If
        End If
    End Sub

    Private Sub mnuSortir_Click(sender As Object, e As EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub btnExtracte_Click(sender As Object, e As EventArgs) Handles btnExtracte.Click
        Try

            ' Nothing happens without a current row. Otherwise the account code of that row is
            ' passed to the statement form, which opens modally.
            If Not IsNothing(dgv1.CurrentRow) Then
                With New frmExtracteFitxa
                    .mCompte = dgv1.CurrentRow.Cells("AsdCompte").Value
                    .ShowDialog()
                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim vRespost As Integer
        Dim vImport1 As String = ""
        Dim vImport2 As String = ""
        Dim vImportP1 As Boolean
        Dim vImportP2 As Boolean
        Dim vImportQ1 As Double = 0
        Dim vImportQ2 As Double = 0
        Dim vImportQ3 As Double = 0
        Dim vImportQ4 As Double = 0
        Dim vImportQP1 As Boolean
        Dim vImportQP2 As Boolean
        Dim vImportQP3 As Boolean
        Dim vImportQP4 As Boolean

        Try
            Dim vLíniaNova As Integer
            Dim vLíniaInicial As Int64 = -1
            Dim vAssentcompte As String
            Dim vAssentDescripció As String
            Dim vAssentcontrol As String
            Dim vAssentimport As String

            '1er triem el tipus predefinit a introduir
            vRespost = TriaPredefinit(0)
            ' A result of 0 means the chooser returned no template, so nothing is read from the
            ' database.
            If vRespost = 0 Then Exit Sub

            Dim vConn As New OleDbConnection(LaActual.CadenaConnexió)
            vConn.Open()

            Dim vSelect As String
            Dim vAdapter As New OleDbDataAdapter
            Dim vTaula As New DataTable
            Dim vTriatNumero As Integer = 0

            vImportP1 = False
            vImportP2 = False
            vImportQP1 = False
            vImportQP2 = False
            vImportQP3 = False
            vImportQP4 = False
            pbValidacióPredefContínua = False

            ' The template header is joined to its detail lines and ordered by line number, so
            ' imported lines keep the template's order.
            vSelect = "Select PreAssentDet.*, PreAssentCap.* From PreAssentCap Inner Join PreAssentDet On PreAssentCap.PreAscIdCap = PreAssentDet.PreAsdIdCap " _
                    & "Where PreAssentDet.PreAsdIdCap = " & vRespost & " Order By PreAssentDet.PreAsdLínia"
            vAdapter = New OleDbDataAdapter(vSelect, vConn)
            vTaula = New DataTable
            vAdapter.Fill(vTaula)

            If vTaula.Rows.Count > 0 Then

                ' All lines are scanned first to learn which parameters the template uses. Text
                ' markers [a1] and [a2] are looked for in the account, description and control
                ' fields, and numeric markers [n1] to [n4] only in the amount. Because of LCase,
                ' [A1] and [a1] both count.
                For Each vFila As DataRow In vTaula.Rows
                    vImportP1 = vImportP1 Or InStr(LCase(vFila.Item("PreAsdCompte") & vFila.Item("PreAsdDescripció") & vFila.Item("PreAsdControl") & ""), "[a1]") > 0
                    vImportP2 = vImportP2 Or InStr(LCase(vFila.Item("PreAsdCompte") & vFila.Item("PreAsdDescripció") & vFila.Item("PreAsdControl") & ""), "[a2]") > 0
                    vImportQP1 = vImportQP1 Or InStr(LCase(vFila.Item("PreAsdImport") & ""), "[n1]") > 0
                    vImportQP2 = vImportQP2 Or InStr(LCase(vFila.Item("PreAsdImport") & ""), "[n2]") > 0
                    vImportQP3 = vImportQP3 Or InStr(LCase(vFila.Item("PreAsdImport") & ""), "[n3]") > 0
                    vImportQP4 = vImportQP4 Or InStr(LCase(vFila.Item("PreAsdImport") & ""), "[n4]") > 0
                Next

                'Això prepara la primera part comú de l'assentament
                If AssPredefEntrarParam(vTaula.Rows(0).Item("PreAscDescripció"), vImportP1, vTaula.Rows(0).Item("PreAscParàmetre1") & "", vImport1, vImportP2, vTaula.Rows(0).Item("PreAscParàmetre2") & "", vImport2, vImportQP1, vTaula.Rows(0).Item("PreAscParàmQuant1") & "", vImportQ1, vImportQP2, vTaula.Rows(0).Item("PreAscParàmQuant2") & "", vImportQ2, vImportQP3, vTaula.Rows(0).Item("PreAscParàmQuant3") & "", vImportQ3, vImportQP4, vTaula.Rows(0).Item("PreAscParàmQuant4") & "", vImportQ4) Then

                    ' A non-empty pbTriatColection overrides the values just entered. Its items
                    ' are read by 1-based position: two strings, then four numbers, so it needs at
                    ' least six items.
                    If pbTriatColection.Count > 0 Then
                        'Em posaa amagatotell els parametres introduits com a parametres de la comanda, potser útil per a iportació de hores amb tarifes, etc....
                        vImport1 = CStr(pbTriatColection(1))
                        vImport2 = CStr(pbTriatColection(2))
                        vImportQ1 = CDbl(pbTriatColection(3))
                        vImportQ2 = CDbl(pbTriatColection(4))
                        vImportQ3 = CDbl(pbTriatColection(5))
                        vImportQ4 = CDbl(pbTriatColection(6))
                    End If

                    'Si és OK vol dir que el model el vol importar i s'han introduit els parametres
                    Dim vClsAssentDet As New clsGwAssentDet

                    'Cada línia de detall de l'assentament
                    vLíniaNova = mClsAssentCap.UltimAsdLinia(Nothing) + 1
                    ' Each template line becomes one new detail line, numbered consecutively after
                    ' the entry's current last line.
                    For Each vFila As DataRow In vTaula.Rows

                        ' Upper-case markers are first turned into lower case, so that the single
                        ' lower-case substitution below catches both spellings.
                        vAssentcompte = Replace(vFila.Item("PreAsdCompte") & "", "[A1]", "[a1]")
                        vAssentcompte = Replace(vAssentcompte, "[A2]", "[a2]")

                        vAssentDescripció = Replace(vFila.Item("PreAsdDescripció") & "", "[A1]", "[a1]")
                        vAssentDescripció = Replace(vAssentDescripció, "[A2]", "[a2]")

                        vAssentcontrol = Replace(vFila.Item("PreAsdControl") & "", "[A1]", "[a1]")
                        vAssentcontrol = Replace(vAssentcontrol, "[A2]", "[a2]")

                        ' The numeric markers are only normalised here. Their values are applied
                        ' when the amount formula is evaluated with the four quantities.
                        vAssentimport = Replace(vFila.Item("PreAsdImport") & "", "[N1]", "[n1]")
                        vAssentimport = Replace(vAssentimport, "[N2]", "[n2]")
                        vAssentimport = Replace(vAssentimport, "[N3]", "[n3]")
                        vAssentimport = Replace(vAssentimport, "[N4]", "[n4]")

                        ' Substitution runs only when the scan found the marker. For example, with
                        ' vImport1 = "4300" an account "[a1]" becomes "4300", and a description
                        ' "Invoice [a1]" becomes "Invoice 4300".
                        If vImportP1 Then

                            vAssentcompte = Replace(vAssentcompte, "[a1]", vImport1)
                            vAssentDescripció = Replace(vAssentDescripció, "[a1]", vImport1)
                            vAssentcontrol = Replace(vAssentcontrol & "", "[a1]", vImport1)
                        End If

                        If vImportP2 Then

                            vAssentcompte = Replace(vAssentcompte, "[a2]", vImport2)
                            vAssentDescripció = Replace(vAssentDescripció, "[a2]", vImport2)
                            vAssentcontrol = Replace(vAssentcontrol & "", "[a2]", vImport2)
                        End If

                        With vClsAssentDet
                            ' One detail object is reused for every line, so it is emptied before
                            ' being filled again.
                            .Buidar()
                            .clsAssentCap = mClsAssentCap
                            .AsdIdCap = mClsAssentCap.AscIdCap
                            .AsdLínia = vLíniaNova
                            ' After substitution the fields are cut to 9, 35 and 60 characters. A
                            ' 40-character description keeps only its first 35 characters.
                            .AsdCompte = Microsoft.VisualBasic.Left(vAssentcompte, 9)
                            .AsdCentreCost = vFila.Item("PreAsdCentreCost") & ""
                            .AsdDescripció = Microsoft.VisualBasic.Left(vAssentDescripció, 35)
                            .AsdControl = Microsoft.VisualBasic.Left(vAssentcontrol, 60)
                            .AsdImport = AssPredefCalcularFòrmula(vAssentimport, vImportQ1, vImportQ2, vImportQ3, vImportQ4)
                            .AsdDH = vFila.Item("PreAsdDH") & ""
                            .AsdTipus = "0"
                            ' The line number moves on only when the record was created, so a
                            ' failed line leaves no gap. vLíniaInicial keeps the first line that
                            ' was created.
                            If .CrearNouAssentDet(Nothing) Then
                                If vLíniaInicial = -1 Then vLíniaInicial = vLíniaNova
                                vLíniaNova += 1
                            End If
                        End With
                    Next

                    ' The grid is reloaded, and the cursor is placed on the account cell of the
                    ' first imported line before the line editor opens.
                    zCarregarDGV(-1)
                    If vLíniaInicial <> -1 Then
                        dgv1.Focus()
                        For Each vDgvRow As DataGridViewRow In dgv1.Rows
                            If vDgvRow.Cells("AsdLínia").Value = vLíniaInicial Then
                                dgv1.CurrentCell = vDgvRow.Cells("AsdCompte")
                                Exit For
                            End If
                        Next
                        Me.Refresh()                ' 22/01/2018

                        ' The flag is moved into pbValidacióPredefContínua and then cleared before
                        ' the line editor opens, so it carries over to this import only.
                        pbValidacióPredefContínua = pbTriatBoolean
                        pbTriatBoolean = False
                        mnuLíniaModificar_Click(sender, e)
                    End If

                End If
            End If

            vConn.Close()
            vConn.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the template chooser modally. Option 0 opens it for picking a template and option 1
    ''' for choosing an export target; any other value sets neither mode. The result is whatever
    ''' pbTriat holds once the dialog has closed and been disposed.
    ''' </summary>
    Public Function TriaPredefinit(xOpcio As Integer) As Integer

        Dim frm As New frmAssentamentsPredefTria
        With frm
            'Segons l'origen i a què serveix en reutilitzem la funció
            Select Case xOpcio
                Case 0  'Entrar amb el triat
                    .mTria = True
                Case 1  'Exportem a predefinit
                    .mExporta = True
            End Select

            .ShowDialog()
            .Dispose()
        End With

        TriaPredefinit = pbTriat

    End Function

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click

        Dim vAssentIdCap As Object

        ' Exporting is blocked in consult mode or read-only mode, and when the grid has no rows.
        If mModeConsulta Or LaActual.OpcióNomésConsulta Then Exit Sub
        If dgv1.Rows.Count < 1 Then Exit Sub

        Dim vConn As New OleDbConnection(LaActual.CadenaConnexió)
        vConn.Open()

        Dim vSelect As String
        Dim vAdapter As New OleDbDataAdapter
        Dim vTriatNumero As Integer
        Dim vCmd As New OleDbCommand
        Dim vNewCmd As String
        Dim vExecutats As Integer = 0
        Dim vMsgConfirmacio As String

        '1er triem el tipus predefinit a treballar
        vAssentIdCap = TriaPredefinit(1)
        ' Choosing no template releases the connection that was opened above and stops.
        If vAssentIdCap = 0 Then
            vConn.Close()
            vConn.Dispose()
            Exit Sub
        End If

        Dim xClsAssentDetPred As clsGwAssentPredCap
        xClsAssentDetPred = New clsGwAssentPredCap
        ' The template header is loaded only so its description can be shown in the confirmation.
        xClsAssentDetPred.Carregar(LaActual, vAssentIdCap)

        'Comprovem que realment o vol reemplaçar
        vMsgConfirmacio = Trad(1350.221, "Voleu guardar l'assentament actual com a Predefinit, amb el títol: ", False) & fCR(1) & "'" & xClsAssentDetPred.PreAscDescripció & "' ?"
        If MsgBox(vMsgConfirmacio, vbYesNo, Trad(1350.22, "Exportar a assentament predefinits", False)) = MsgBoxResult.Yes Then

            Me.Cursor = Cursors.WaitCursor

            ' Every existing detail line of the chosen template is deleted before the grid is
            ' copied in, so the template ends up with exactly the grid's lines. The connection is
            ' closed right after, because the saves below go through the detail class.
            vNewCmd = "DELETE FROM PreAssentDet WHERE PreAsdIdCap = " & vAssentIdCap
            vCmd = New OleDbCommand(vNewCmd, vConn)
            vExecutats = vCmd.ExecuteNonQuery
            vConn.Close()

            Dim xClsAssentPredDet As New clsGwAssentPredDet

            ' For each grid row, a blank template record is created under the header and loaded,
            ' the row's fields are copied in, and the record is saved. Line numbers are copied
            ' unchanged.
            For Each xFila As DataGridViewRow In dgv1.Rows
                Dim nova As Int64
                With xClsAssentPredDet
                    nova = .CrearNouRegistre(LaActual, vAssentIdCap)
                    .Carregar(LaActual, nova)

                    .PreAsdLínia = CLng(xFila.Cells("AsdLínia").Value)
                    .PreAsdCompte = xFila.Cells("AsdCompte").Value & ""
                    .PreAsdCentreCost = xFila.Cells("AsdCentreCost").Value & ""
                    .PreAsdDH = xFila.Cells("AsdDH").Value & ""
                    .PreAsdDescripció = xFila.Cells("AsdDescripció").Value & ""
                    .PreAsdControl = xFila.Cells("AsdControl").Value & ""
                    ' The amount is stored as text, the same form the importer reads formulas
                    ' from.
                    .PreAsdImport = CStr(xFila.Cells("AsdImport").Value)

                    .Desar(LaActual)
                End With
            Next

        End If

        vConn.Close()
        vConn.Dispose()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub lblMenys_Click(sender As Object, e As EventArgs) Handles lblMenys.Click
        ' The entry date is stepped back by one day, and focus returns to the date picker.
        dtpAscData.Value = dtpAscData.Value.AddDays(-1)
        dtpAscData.Focus()
        dtpAscData.Select()
    End Sub

    Private Sub lblMés_Click(sender As Object, e As EventArgs) Handles lblMés.Click
        ' The entry date is stepped forward by one day.
        dtpAscData.Value = dtpAscData.Value.AddDays(1)
        dtpAscData.Focus()
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click

        'Tothom pot veure el llistat
        With New frmDiariLlistat
            ' The first and last numbers are both this entry's number, so the listing covers only
            ' the current entry in its journal, without prior totals.
            .mNúmeroA = mClsAssentCap.AscNúmero
            .mNúmeroZ = mClsAssentCap.AscNúmero
            .mDiari = mClsAssentCap.AscDiari
            .mClsComptabilitat = LaActual
            .chkSumesAnteriors.Checked = False
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub ToolStripTextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.LostFocus

        ' This does nothing while mPrimeraActivació is set. The numeric conversion acts as a
        ' check: text such as "abc" throws and leaves, while "125" goes on to the search.
        If mPrimeraActivació = False Then
            Dim vNumero As Long
            Try
                vNumero = ToolStripTextBox1.Text
            Catch ex As Exception
                Exit Sub
            End Try

            Call zNavigatorAssentCap()
        End If

    End Sub

    ''' <summary>
    ''' Finds the entry with the typed number in the active journal over a read-only connection. The
    ''' resulting id goes into mAscIdCap, and zCarregar then reloads the form. It also clears the
    ''' flag that the opening and closing combos set.
    ''' </summary>
    Private Sub zNavigatorAssentCap()

        Dim vConsulta1 As String
        Dim comm1 As OleDbCommand

        mComboOberturaTancament = False

        mConn = New OleDbConnection(mClsComptabilitat.CadenaConnexióReadOnly)
        mConn.Open()

        ' The number is bound as a positional ? parameter. The journal id is concatenated as a
        ' literal, and appending &'' compares AscDiari as text.
        vConsulta1 = "SELECT AscIdCap FROM AssentCap where AscNúmero = ?" & _
                     " and AscDiari &'' = " & aSqlString(LaActual.DiariActiuId, False)

        comm1 = New OleDbCommand(vConsulta1, mConn)
        comm1.Parameters.AddWithValue("@AscNúmero", Val(aSqlPunt(ToolStripTextBox1.Text)))

        ' When no entry has that number, ExecuteScalar returns Nothing, and mAscIdCap receives
        ' that.
        mAscIdCap = comm1.ExecuteScalar()

        mConn.Close()
        mConn.Dispose()

        Call zCarregar()

    End Sub

    Private Sub ToolStripButton3_MouseUp(sender As Object, e As MouseEventArgs) Handles ToolStripButton3.MouseUp
        ' All four navigator buttons run the same number lookup, using whatever the text box
        ' holds.
        Call zNavigatorAssentCap()
    End Sub

    Private Sub ToolStripButton4_MouseUp(sender As Object, e As MouseEventArgs) Handles ToolStripButton4.MouseUp
        Call zNavigatorAssentCap()
    End Sub

    Private Sub ToolStripButton5_MouseUp(sender As Object, e As MouseEventArgs) Handles ToolStripButton5.MouseUp
        Call zNavigatorAssentCap()
    End Sub

    Private Sub ToolStripButton6_MouseUp(sender As Object, e As MouseEventArgs) Handles ToolStripButton6.MouseUp
        Call zNavigatorAssentCap()
    End Sub

    Private Sub ComboTancament_Click(sender As Object, e As EventArgs) Handles ComboTancament.Click
        ' Clicking either the opening or the closing combo sets this flag, and the next lookup by
        ' number clears it.
        mComboOberturaTancament = True
    End Sub

    Private Sub ComboObertura_Click(sender As Object, e As EventArgs) Handles ComboObertura.Click
        mComboOberturaTancament = True
    End Sub

    Private Sub frmAssentamentFitxa_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' The grid is unbound from its data source when the form closes.
        dgv1.DataSource = Nothing
    End Sub

#End Region

End Class
