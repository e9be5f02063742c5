' Manages the records linked to the lines of the entry shown in this form's grid. It can disable
' the editing controls, and it can scan the grid rows for links to locked VAT, IRPF, cost-centre
' or budget records, reporting the first one it finds. It deletes, detaches or only warns about
' the auxiliary records of one detail line, depending on that line's type letter. It also moves a
' line to a new position and renumbers the others. All of these rely on the shared LaActual object
' for option flags and connection strings; the lock check reads dgv1, so the grid must already be
' loaded, and the line move reloads the grid through zCarregarDGV once the database has changed.
Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Reflection

Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing True disables every control that can change the entry and False enables them again.
    ''' The parameter is an Object that Not negates at run time, so callers should pass a Boolean.
    ''' </summary>
    Private Sub zBloquejarModificacions(ByVal xBloquejar As Object)
        Try
            'treu tot allò que gestiona el tancament de l'assentament
            mnuEditar.Enabled = Not xBloquejar
            tsbtnAssentamentEliminar.Enabled = Not xBloquejar
            tsbtnAssentamentNou.Enabled = Not xBloquejar
            tsbtnLíniaEliminar.Enabled = Not xBloquejar
            tsbtnLíniaInsertar.Enabled = Not xBloquejar
            tsbtnLíniaMoure.Enabled = Not xBloquejar
            tsbtnLíniaNova.Enabled = Not xBloquejar
            tsbtnLíniaModificar.Enabled = Not xBloquejar
            lblMés.Enabled = Not xBloquejar
            lblMenys.Enabled = Not xBloquejar
            btnImportar.Enabled = Not xBloquejar
            dtpAscData.Enabled = Not xBloquejar
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the caller carries on after the
            ' message.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Function zHiHaAuxiliarsBloquejats(Optional ByVal xAsdIdDet As Long = -1) As Boolean
        'hi ha auxiliars bloquejats vinculats a l'assentament
        zHiHaAuxiliarsBloquejats = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim lEsBloquejat As Boolean = False
            Dim lIdDet As Long = 0
            Dim lIdCap As Long = 0
            Dim lClaseL As New clsGwCentreCost
            ' This connection is created even when no option is on, so the Dispose after the If
            ' always has an object to release.
            Dim lConnexió As New OleDbConnection
            ' When IVA, IRPF and cost options are all off, no connection is opened and no row is
            ' scanned, so the result stays False.
            If LaActual.OpcióIva Or LaActual.OpcióIrpf Or LaActual.OpcióCostos Then
                lConnexió = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                lConnexió.Open()
                'bloqueig per IVA
                For Each lMyDataRow As DataGridViewRow In dgv1.Rows
                    Dim lxAsdIdDet As Long = NullToZero(lMyDataRow.Cells("AsdIdDet").Value)
                    ' Concatenating with an empty string turns a Nothing or DBNull cell into "",
                    ' so the type comparisons below cannot fail on empty cells.
                    Dim lAsdTipus As String = lMyDataRow.Cells("AsdTipus").Value & ""
                    If xAsdIdDet = -1 Or lxAsdIdDet = xAsdIdDet Then
                        If LaActual.OpcióIva And lAsdTipus = "R" Then
                            ' The message shows lIdCap in place of # to identify the locked
                            ' register.
                            If AssRegIvaRBloquejat(lxAsdIdDet, lIdCap, lIdDet, lConnexió) Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.") & fCR(1) & Replace(Trad(1360.012, "Afecta al Reg. d'IVA Repercutit núm. #"), "#", lIdCap), MsgBoxStyle.Exclamation)
                                zHiHaAuxiliarsBloquejats = True
                                ' Exit For leaves the row loop, so only the first locked item is
                                ' reported even if several rows are affected.
                                Exit For
                            End If
                        End If
                        If LaActual.OpcióIva And lAsdTipus = "S" Then
                            If AssRegIvaSBloquejat(lxAsdIdDet, lIdCap, lIdDet, lConnexió) Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.") & fCR(1) & Replace(Trad(1360.013, "Afecta al Reg. d'IVA Suportat núm. #"), "#", lIdCap), MsgBoxStyle.Exclamation)
                                zHiHaAuxiliarsBloquejats = True
                                Exit For
                            End If
                        End If
                        'bloqueig per IRPF
                        If LaActual.OpcióIrpf And lAsdTipus = "I" Then
                            If AssRegRetIrpfBloquejat(lxAsdIdDet, lIdCap, lIdDet, lConnexió) Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.") & fCR(1) & Replace(Trad(1360.015, "Afecta al Reg. de Retencions IRPF núm. #"), "#", lIdCap), MsgBoxStyle.Exclamation)
                                zHiHaAuxiliarsBloquejats = True
                                Exit For
                            End If
                        End If
                        ' The cost-centre check does not depend on the line type: any row with a
                        ' non-empty AsdCentreCost is checked. The same lClaseL instance is
                        ' reloaded for each such row.
                        If LaActual.OpcióCostos And (lMyDataRow.Cells("AsdCentreCost").Value & "" <> "") Then
                            lClaseL.Carregar(LaActual, lMyDataRow.Cells("AsdCentreCost").Value, lConnexió)
                            If lClaseL.CenBloquejat Then
                                Me.Cursor = Cursors.Default
                                MsgBox(Trad(1360.011, "Modificació bloquejada.") & fCR(1) & Replace(Trad(1360.014, "El centre de cost # està bloquejat"), "#", lClaseL.CenCodi & " " & lClaseL.CenDescripció), MsgBoxStyle.Exclamation)
                                zHiHaAuxiliarsBloquejats = True
                                Exit For
                            End If
                            'pressupost
                            If lMyDataRow.Cells("PreCodi").Value & "" <> "" Then
                                Dim lDt As New DataTable
                                Dim lSql As String
                                ' The LEFT JOIN keeps the detail line even if it has no linked
                                ' budget. In that case PreBaixa comes back null and the IsDBNull
                                ' test skips it.
                                lSql = "SELECT pr.PreBaixa, pr.PreCodi " &
                                        " FROM ((AssentCap INNER JOIN AssentDet On AssentCap.AscIdCap = AssentDet.AsdIdCap) " &
                                        " LEFT JOIN Pressupost pr On pr.PreId = AssentDet.PreId) " &
                                        " WHERE AsdIdDet = " & lxAsdIdDet
                                Dim lMyDataAdapter As New OleDbDataAdapter(lSql, lConnexió)
                                lMyDataAdapter.Fill(lDt)
                                For Each lMyDataRow2 As DataRow In lDt.Rows
                                    If Not IsDBNull(lMyDataRow2("PreBaixa")) Then
                                        If lMyDataRow2("PreBaixa") = True Then
                                            Dim Message = Trad(1360.011, "Modificació bloquejada.") &
                                                           fCR(1) & Replace(Trad("El pressupost # està bloquejat{ES}El presupuesto # está bloqueado"), "#", lMyDataRow2("PreCodi"))
                                            MsgBox(Message, MsgBoxStyle.Exclamation)
                                            zHiHaAuxiliarsBloquejats = True
                                            ' This Exit For only leaves the loop over the query
                                            ' rows; the check after the loop uses the already-set
                                            ' result to leave the grid loop as well.
                                            Exit For
                                        End If
                                    End If

                                Next
                                If zHiHaAuxiliarsBloquejats Then Exit For
                            End If
                        End If
                    End If
                Next
                ' The connection is closed only inside the branch that opened it.
                lConnexió.Close()
            End If
            Me.Cursor = Cursors.Default
            lConnexió.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' xId is the AsdIdDet of the detail line and xTipus its type letter. An empty type returns
    ''' before any connection is opened. Types C, P and Q only show a reminder. I, D, X and Y delete
    ''' the linked rows directly. R and S look up the register id and hand the deletion to the
    ''' register class. V and W list the linked maturities and delete them only after confirmation.
    ''' A detaches the line from its amortisation.
    ''' </summary>
    Private Sub zEsborrarAuxiliars(ByVal xId As Long, ByVal xTipus As String)
        'esborra els possibles auxiliars vinculats a una línia d'assentament
        Try
            If Len(xTipus) = 0 Then Exit Sub
            ' Uses the writable connection string, unlike the read-only one used by the lock
            ' check.
            Dim lConnexió As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            lConnexió.Open()
            Dim lOleDbCommand As OleDb.OleDbCommand
            Dim lMyCommand As String
            Dim lOleDbDataAdapter As New OleDb.OleDbDataAdapter
            Dim lDt As New DataTable
            Dim lNumRegistres As Integer = 0
            Dim lMsg As String = ""

            Select Case xTipus
                Case "C"
                    If LaActual.OpcióCarCli Then
                        MsgBox(Trad(1360.002, "Penseu a corregir si cal l'arxiu d'Efectes a Cobrar"))
                    End If
                Case "I" 'eliminar retenció vinculada al assentament
                    lMyCommand = "Delete From RetenIRPF Where RetAsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                Case "D" 'eliminar donació vinculada al assentament
                    lMyCommand = "Delete From Donacions182 Where D182AsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                Case "R" 'eliminar iva repercutit vinculada al assentament
                    lMyCommand = "select IvRId From IvaRep Where IvRAsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    ' If no IvaRep row matches, ExecuteScalar returns Nothing, which becomes 0 in
                    ' the Integer, and 0 is then passed to Eliminar.
                    Dim lIvRId As Integer = lOleDbCommand.ExecuteScalar
                    Dim lClCapIvaRep As New clsGwIvaRep
                    lClCapIvaRep.Eliminar(LaActual, lIvRId, xId, lConnexió)
                Case "S" 'eliminar iva suportat vinculada al assentament
                    lMyCommand = "select IvSId From IvaSup Where IvSAsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    ' Same lookup as the repercutit case, against IvaSup, with the same 0 result
                    ' when nothing matches.
                    Dim lIvSId As Integer = lOleDbCommand.ExecuteScalar
                    Dim lClCapIvaRep As New clsGwIvaSup
                    lClCapIvaRep.Eliminar(LaActual, lIvSId, xId, lConnexió)
                Case "X" 'eliminar iva no meritat repercutit
                    lMyCommand = "Delete From IvaRepNM Where IvRnmAsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                Case "Y" 'eliminar iva no meritat suportat
                    lMyCommand = "Delete From IvaSupNM Where IvSnmAsdIdDet=" & xId
                    lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                    lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                Case "V" 'eliminem venciments a cobrar
                    lMyCommand = "Select * From VencimCobr Where VenCobAsdIdDet=" & xId
                    lOleDbDataAdapter = New OleDb.OleDbDataAdapter(lMyCommand, lConnexió)
                    lDt = New DataTable
                    lOleDbDataAdapter.Fill(lDt)
                    If lDt.Rows.Count > 0 Then
                        lMsg = Trad(1360.204, "Efectes a cobrar vinculats a aquesta línia d'assentament:") & fCR(2)
                        For Each myDataRow As DataRow In lDt.Rows
                            lNumRegistres += 1
                            lMsg += myDataRow("VenCobClient") & "  " & Format(myDataRow("VenCobVenciment"), "dd/MM/yyyy") & "  " & myDataRow("VenCobImport") & "  " & LaActual.SímbolMoneda & fCR(1)
                            ' The counter is raised before the test, so at most 11 maturities are
                            ' listed before the dots. With 15 rows, rows 1 to 11 are shown and
                            ' then ".....". With exactly 11 rows, the dots are still added.
                            If lNumRegistres > 10 Then
                                lMsg += "....." & fCR(1)
                                Exit For
                            End If
                        Next
                        lMsg += fCR(1) & Trad(1360.305, "Voleu eliminar-los ?")
                        ' DefaultButton2 makes No the default, so pressing Enter keeps the
                        ' maturities.
                        If MsgBox(lMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            lMyCommand = "Delete From VencimCobr Where VenCobAsdIdDet=" & xId
                            lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                            ' lNumRegistres now holds the number of deleted rows instead of the
                            ' listed count.
                            lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                        End If
                    Else
                        ' Shown when the line has no receivable maturities left, so the user knows
                        ' nothing was deleted.
                        MsgBox(Trad(1360.301, "No queda cap venciment vinculat a aquest assentament"))
                    End If
                Case "P" 'vencimcobr treballat amb document a l'assentament
                    If LaActual.OpcióVencimCobr Then
                        MsgBox(Trad(1360.002, "Penseu a corregir -si cal- l'arxiu d'Efectes a Cobrar"))
                    End If
                Case "W" 'eliminem venciments a pagar
                    lMyCommand = "Select * From VencimPaga Where VenPagAsdIdDet=" & xId
                    lOleDbDataAdapter = New OleDb.OleDbDataAdapter(lMyCommand, lConnexió)
                    lDt = New DataTable
                    lOleDbDataAdapter.Fill(lDt)
                    If lDt.Rows.Count > 0 Then
                        lMsg = Trad(1360.304, "Efectes a pagar vinculats a aquesta línia d'assentament:") & fCR(2)
                        For Each myDataRow As DataRow In lDt.Rows
                            lNumRegistres += 1
                            ' Same listing as the receivables case, using the supplier, date and
                            ' amount columns of VencimPaga.
                            lMsg += myDataRow("VenPagProveidor") & "  " & Format(myDataRow("VenPagVenciment"), "dd/MM/yyyy") & "  " & myDataRow("VenPagImport") & "  " & LaActual.SímbolMoneda & fCR(1)
                            If lNumRegistres > 10 Then
                                lMsg += "....." & fCR(1)
                                Exit For
                            End If
                        Next
                        lMsg += fCR(1) & Trad(1360.305, "Voleu eliminar-los ?")
                        If MsgBox(lMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            lMyCommand = "Delete From VencimPaga Where VenPagAsdIdDet=" & xId
                            lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                            lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                        End If
                    Else
                        MsgBox(Trad(1360.301, "No queda cap venciment vinculat a aquest assentament"))
                    End If
                Case "Q" 'vencimpag treballat amb document a l'assentament
                    If LaActual.OpcióVencimPaga Then
                        MsgBox(Trad(1360.003, "Penseu a corregir si cal l'arxiu d'Efectes a Pagar"))
                    End If
                Case "A"
                    If LaActual.OpcióAmort Then
                        lMyCommand = "SELECT ADACid FROM AmortDet WHERE ADAsdIdDet= " & xId
                        lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                        ' The amortisation detail is not deleted. Its link is reset to 0, and the
                        ' header loaded with lAmortId supplies the date for the message.
                        Dim lAmortId As Integer = NullToZero(lOleDbCommand.ExecuteScalar)
                        If lAmortId <> 0 Then
                            lMyCommand = "UPDATE Amortdet SET ADAsdIdDet=0 WHERE ADAsdIdDet= " & xId
                            lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
                            lNumRegistres = lOleDbCommand.ExecuteNonQuery()
                            Dim lClCapAmort = New clsGwAmortCap
                            lClCapAmort.Carregar(LaActual, lAmortId, lConnexió)
                            Dim lMs As String = Trad("L'amortització amd data #1 de la partida d'immobilitzat #2 quedarà pendent de comptabilitzar{ES}La amortización con fecha #1 de la partida de inmobilizado #2 quedará pendiente de contabilizar")
                            ' The date replaces #1 and lAmortId replaces #2.
                            MsgBox(Replace(Replace(lMs, "#1", lClCapAmort.ACData), "#2", lAmortId))
                        End If
                    End If
            End Select
            ' The connection is closed here only when no exception occurred.
            lConnexió.Close()
            lConnexió.Dispose()
        Catch ex As Exception
            MsgBox("zEsborrarAuxiliars" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub MoureLiniaAssentament(ByVal xOrigen As Integer, ByVal xDesti As Integer, ByVal xIdLiniaOrigen As Integer)
        Try
            ' Using releases the connection even when an UPDATE throws.
            Using lConnexió As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            lConnexió.Open()
            Dim lMyCommand As String
            Dim lOleDbCommand As OleDb.OleDbCommand
            Dim lNumRegistres As Integer

            'movem l'origen per la posició de destí
            lMyCommand = "UPDATE AssentDet SET AsdLínia = " & aSqlPunt(xDesti) &
                            " WHERE AsdIdDet= " & xIdLiniaOrigen
            ' This UPDATE is limited by the line id only; the shift below is limited to the
            ' current entry's header.
            lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
            lNumRegistres = lOleDbCommand.ExecuteNonQuery()
            'movem la resta
            If xDesti > xOrigen Then
                ' The moved line already sits at xDesti, inside the range, so it is excluded by
                ' id; without that it would be shifted as well.
                lMyCommand = "UPDATE AssentDet SET AsdLínia = AsdLínia-1 " &
                            " WHERE AsdIdCap= " & mClsAssentCap.AscIdCap & " AND AsdLínia >=" &
                             xOrigen & " and AsdLínia <=" & xDesti & " and AsdIdDet <> " & xIdLiniaOrigen
            Else
                ' When xDesti equals xOrigen, this branch runs with a one-position range that
                ' holds only the excluded moved line, so nothing else changes.
                lMyCommand = "UPDATE AssentDet SET AsdLínia = AsdLínia+1 " &
                             " WHERE AsdIdCap= " & mClsAssentCap.AscIdCap & " AND AsdLínia >=" &
                             xDesti & " and AsdLínia <=" & xOrigen & " and AsdIdDet <> " & xIdLiniaOrigen
            End If
            lOleDbCommand = New OleDb.OleDbCommand(lMyCommand, lConnexió)
            lNumRegistres = lOleDbCommand.ExecuteNonQuery()

            End Using
            ' The grid is reloaded after the connection is released, passing the target position,
            ' so the view reflects the new numbering.
            zCarregarDGV(xDesti)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Class
