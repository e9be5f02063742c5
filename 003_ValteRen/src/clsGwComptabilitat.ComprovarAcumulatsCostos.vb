' Checks the cost-centre chart held in the Centres table and its stored accumulated balances
' against the journal, asking the user after each discrepancy whether to go on. Rows are read once
' in descending CenCodi order, so every child code comes before its parent, and three passes
' follow. The first pass checks code levels and missing parents. The second compares each parent's
' balances with the summed balances of its descendants. The third compares stored figures with
' debit and credit totals summed from AssentCap/AssentDet. A pass that finds an error makes the
' function return False; the one connection is closed before each return.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class clsGwComptabilitat

#Region "Propietats"

#End Region

#Region "Mètodes"

    ''' <summary>
    ''' Comprova els acumulats de cada compte respecte del seu(s) pare(s).
    ''' i els subcomptes del primer nivell respecte del seu pare.
    ''' </summary>
    ''' <param name="xPeriode">Període des d'on comença la reacumulació.</param>
    ''' <returns>True/False.</returns>
    Public Function ComprovarAcumulatsCostos(ByVal xPeriode) As Boolean

        Dim xSQL As String = ""
        Dim xConnection As OleDbConnection = Nothing
        Dim xDataAdapter As OleDbDataAdapter
        Dim xDataTable As DataTable
        Dim xRow As DataRow
        Dim xPrimaryKeyCol(0) As DataColumn
        Dim xCodiCompte As String = ""
        Dim xCodiCompteAnt As String = ""
        Dim xLongCompte As Integer
        ' Set by any discrepancy in the current pass; it decides whether the function stops after
        ' that pass and what it finally returns.
        Dim xError As Boolean
        Dim xMissatge As String = ""
        ' Phase letter shown in the exception message, so a failure can be traced to the pass that
        ' raised it.
        Dim xFase As String = ""

        ' The Catch block never assigns the result, so an exception leaves this False.
        ComprovarAcumulatsCostos = False

        Try

            Dim xNivell As Integer

            xFase = "A"

            xConnection = New OleDbConnection(CadenaConnexió)
            xConnection.Open()
            ' Descending order is the basis of both tree walks below: a code that extends another
            ' sorts before it, so "4301" and "4302" come before "43", which comes before "4".
            xSQL = "Select * From Centres Order by CenCodi DESC"
            xDataAdapter = New OleDbDataAdapter(xSQL, xConnection)
            xDataTable = New DataTable
            xDataAdapter.Fill(xDataTable)

            'Assignem la clau de la taula
            xPrimaryKeyCol(0) = xDataTable.Columns("CenCodi")
            ' The primary key lets Rows.Find look up cost centres and centre+account rows by code
            ' during the journal reconciliation.
            xDataTable.PrimaryKey = xPrimaryKeyCol

            ' Two prompt texts built once: xErrMsg tells the user to rerun the re-accumulation and
            ' is shown only for journal mismatches; xErrMsg2 asks whether to continue.
            Dim xErrMsg As String = Trad(3501.002, "Caldrà que efectueu el procés -Reacumular els assentaments-", False) & _
                                    fCR(1) & _
                                    Trad(3501.003, "Menú Gral. / Utilitats / Comptabilitat actual", False) & fCR(2)
            Dim xErrMsg2 As String = Trad(300.003, "Voleu continuar comprovant la resta de comptes ?", False)

            'Apliquem el canvi del cursor
            Cursor.Current = Cursors.WaitCursor


            ' Comprovem l'estructura del PGC
            ' -----------------------------
            xError = False

            xFase = "B"
            ' Structure pass: each code is compared only with the code just before it in
            ' descending order.
            For Each xRow In xDataTable.Rows

                With xRow

                    xFase = "B0"
                    xCodiCompte = .Item("CenCodi")
                    xNivell = QuinNivellÉsCostos(xCodiCompte)

                    ' A level of -1 means the code's digit count matches no level; the
                    ' previous-code check is skipped for that row.
                    If xNivell = -1 Then
                        xFase = "B1"
                        xError = True
                        xMissatge = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.", False) & fCR(1) & _
                                    Trad(9.035, "El nombre de dígits del codi de compte no és correcte.", False) & fCR(2) & _
                                    .Item("CenCodi") & "  " & .Item("CenDescripció") & fCR(2)
                        xMissatge = xMissatge & xErrMsg2
                        If MsgBox(xMissatge, vbYesNo) <> vbYes Then Exit For
                    Else
                        xFase = "B2"
                        ' The first row has nothing to compare with; a longer code after a shorter
                        ' one is not checked here.
                        If xCodiCompteAnt <> "" Then
                            ' Two siblings in a row must share their parent prefix. With "4402"
                            ' then "4301", both level 2 and a level-1 prefix length of 2, "44"
                            ' differs from "43", so "44" is reported missing, because it should
                            ' have sorted between them.
                            If Len(xCodiCompte) = Len(xCodiCompteAnt) Then
                                xFase = "B2.1"
                                If xNivell > 0 Then
                                    If Left(xCodiCompte, NivellsCostosComptes(xNivell - 1)) <> Left(xCodiCompteAnt, NivellsCostosComptes(xNivell - 1)) Then
                                        xError = True
                                        xMissatge = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.", False) & fCR(1) & _
                                                Trad(300.002, "Falta el compte: ", False) & Left(xCodiCompteAnt, NivellsCostosComptes(xNivell - 1)) & fCR(2) & _
                                                xErrMsg2
                                        If MsgBox(xMissatge, vbYesNo) <> vbYes Then Exit For
                                    End If
                                End If
                            Else
                                xFase = "B2.2"
                                ' A shorter code must be the prefix of the previous code at its
                                ' own level length. With "4301" then "42", Left("4301", 2) = "43"
                                ' differs from "42", so "43" is reported missing.
                                If Len(xCodiCompte) < Len(xCodiCompteAnt) Then
                                    If xCodiCompte <> Left(xCodiCompteAnt, NivellsCostosComptes(xNivell)) Then
                                        xError = True
                                        xMissatge = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.", False) & fCR(1) & _
                                            Trad(300.002, "Falta el compte: ", False) & Left(xCodiCompteAnt, NivellsCostosComptes(xNivell)) & fCR(2) & _
                                            xErrMsg2
                                        If MsgBox(xMissatge, vbYesNo) <> vbYes Then Exit For
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Updated for every row, including rows with a bad level, so the next
                    ' comparison always uses the row just read.
                    xCodiCompteAnt = .Item("CenCodi")

                End With

            Next

            ' Balance checks rely on a sound tree, so a structure error ends the function here.
            If xError Then
                Cursor.Current = Cursors.Default
                ComprovarAcumulatsCostos = False
                xConnection.Close()
                xConnection.Dispose()
                Exit Function
            End If


            ' Comprovem els saldos del PGC
            ' ----------------------------
            xError = False

            Dim xSaldoCompteDeure() As Double
            Dim xSaldoCompteHaver() As Double
            Dim xSaldoPareDeure(,) As Double
            Dim xSaldoPareHaver(,) As Double
            Dim xLongCompteAnt As Integer, xNivellAnt As Integer
            Dim PrimeraVegadaLongitudActual As Boolean, i As Integer, xx As Integer
            Dim xCodiPareAnt As String
            Dim xSaldoDeureTotal As Double
            Dim xSaldoHaverTotal As Double

            xFase = "C"
            ' Slots 0..14 hold per-period figures; the parent accumulators hold one such row for
            ' each of levels 0..9.
            ReDim xSaldoCompteDeure(14)
            ReDim xSaldoCompteHaver(14)
            ReDim xSaldoPareDeure(9, 14)
            ReDim xSaldoPareHaver(9, 14)

            xLongCompteAnt = 0
            xLongCompte = 0
            xNivellAnt = -1
            xNivell = -1
            xCodiPareAnt = ""
            PrimeraVegadaLongitudActual = True
            xError = False
            xSaldoDeureTotal = 0
            xSaldoHaverTotal = 0

            For Each xRow In xDataTable.Rows

                With xRow

                    xCodiCompte = .Item("CenCodi")
                    xLongCompte = Len(xCodiCompte)
                    xNivell = QuinNivellÉsCostos(xCodiCompte)
                    ' Reset for each row; it becomes False only when the user answers No, and that
                    ' ends the loop.
                    PrimeraVegadaLongitudActual = True

                    ' Refills the two period arrays from the current row; every comparison below
                    ' reads these arrays by period index.
                    Load_DeureCostos(xSaldoCompteDeure, xRow)
                    Load_HaverCostos(xSaldoCompteHaver, xRow)

                    ' Level-0 balances at xPeriode are summed here; the journal pass subtracts
                    ' journal totals from this sum, and it must reach zero.
                    If xNivell = 0 Then
                        xSaldoDeureTotal = xSaldoDeureTotal + xSaldoCompteDeure(xPeriode)
                        xSaldoHaverTotal = xSaldoHaverTotal + xSaldoCompteHaver(xPeriode)
                    End If

                    ' A code shorter than the previous one is a parent whose descendants have all
                    ' been read. Example: 4302 (5) and 4301 (10) at level 2 each add into levels 0
                    ' and 1. At 43 (level 1), accumulator 1 holds 15 and must equal 43's own
                    ' balance, rounded to cents, for every period from 0 to xPeriode.
                    If xLongCompte < xLongCompteAnt Then
                        For xx = 0 To xPeriode
                            If Round(xSaldoPareDeure(xNivell, xx) - xSaldoCompteDeure(xx), 2) <> 0 Or _
                            Round(xSaldoPareHaver(xNivell, xx) - xSaldoCompteHaver(xx), 2) <> 0 Then
                                xMissatge = Trad(300.011, "ERROR en la suma de subcomptes del Pla de Comptes.", False) & fCR(1) & _
                                            Trad(9.001, "Compte :", False) & .Item("CenCodi") & " " & .Item("CenDescripció") & fCR(1) & _
                                            Trad(36.001, "Periode :", False) & xx & fCR(2) & _
                                            xErrMsg2
                                xError = True
                                ' A No answer clears the flag and leaves the period loop; the
                                ' check just below then leaves the row loop too.
                                If MsgBox(xMissatge, vbYesNo Or MsgBoxStyle.Critical) <> MsgBoxResult.Yes Then
                                    PrimeraVegadaLongitudActual = False
                                    Exit For
                                End If
                            End If
                        Next

                        If PrimeraVegadaLongitudActual = False Then Exit For

                        ' Clears this level and every deeper one so the next sibling branch starts
                        ' from zero. Shallower levels keep their sums, so in the example, 4 (level
                        ' 0) is later compared with the 15 still in accumulator 0.
                        For i = xNivell To 9
                            For xx = 0 To xPeriode
                                xSaldoPareDeure(i, xx) = 0
                                xSaldoPareHaver(i, xx) = 0
                            Next
                        Next
                    Else
                        ' Same-length or longer codes are added to every ancestor level at once. A
                        ' parent row that is checked above adds nothing, so its ancestors receive
                        ' only figures from rows that pass through this branch.
                        For i = 0 To xNivell - 1
                            For xx = 0 To xPeriode
                                xSaldoPareDeure(i, xx) = xSaldoPareDeure(i, xx) + xSaldoCompteDeure(xx)
                                xSaldoPareHaver(i, xx) = xSaldoPareHaver(i, xx) + xSaldoCompteHaver(xx)
                            Next
                        Next
                    End If

                    xCodiPareAnt = .Item("CenCodi")
                    xLongCompteAnt = xLongCompte
                    xNivellAnt = xNivell

                End With

            Next

            If xError Then
                Cursor.Current = Cursors.Default
                ComprovarAcumulatsCostos = False
                xConnection.Close()
                xConnection.Dispose()
                Exit Function
            End If


            ' Comprovem els saldos penjant dels comptes
            ' -----------------------------------------

            Dim xLinia As String, xDescripció As String

            xFase = "D"

            xLinia = ""
            xDescripció = ""

            ' The journal reconciliation and the grand-total check both run only outside
            ' consolidation mode.
            If Not Consolidació Then

                ' Chooses which entries make up the accumulated figure for the period being
                ' checked, using Access-style #MM/dd/yyyy# date literals.
                Select Case xPeriode
                    Case 0
                        ' Period 0 counts only type 'O' entries dated DataInici.
                        xLinia = "Where Len(AsdCentreCost) > 0 And AscTipus='O' And Not IsNull(AscTipus) And AscData= #" & Format(DataInici, "MM/dd/yyyy") & "#"
                    Case 13
                        ' Period 13 counts every entry that carries a cost centre.
                        xLinia = "Where Len(AsdCentreCost) > 0 "
                    Case 12
                        ' Period 12 counts every cost-centre entry except type 'R' or 'T' entries
                        ' dated DataFi.
                        xLinia = "Where Len(AsdCentreCost) > 0 And Not ((AscTipus='R' Or AscTipus='T') And Not IsNull(AscTipus) And AscData= #" & Format(DataFi, "MM/dd/yyyy") & "#)"
                    Case Else
                        ' Any other period counts entries up to that period's end date in
                        ' PeriodesDataFi.
                        xLinia = "Where Len(AsdCentreCost) > 0 And AscData <= #" & Format(PeriodesDataFi(xPeriode), "MM/dd/yyyy") & "# "
                End Select

                ' Groups cost-centre lines by centre and account; AsdDH = 'D' lines go to the
                ' debit total and every other line to the credit total.
                xSQL = "SELECT AsdCentreCost, AsdCompte, Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalDeure,Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalHaver FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & xLinia & " GROUP BY AsdCentreCost, AsdCompte"
                xDataAdapter = New OleDbDataAdapter(xSQL, xConnection)
                Dim xDatatable2 As New DataTable
                xDataAdapter.Fill(xDatatable2)

                For Each xRow2 As DataRow In xDatatable2.Rows

                    ' After the user answers No, the remaining grouped rows are still iterated but
                    ' no longer checked.
                    If PrimeraVegadaLongitudActual Then

                        With xRow2

                            ' The bare centre code is looked up only for the description; an
                            ' unknown centre shows "?????".
                            xRow = xDataTable.Rows.Find(.Item("AsdCentreCost"))
                            If IsNothing(xRow) Then
                                xDescripció = "?????"
                            Else
                                xDescripció = xRow.Item("CenDescripció")
                            End If
                            ' Subtracted for every grouped row, even one whose centre+account row
                            ' is missing, so the grand-total check compares all journal totals
                            ' with the level-0 sum.
                            xSaldoDeureTotal = xSaldoDeureTotal - .Item("xTotalDeure")
                            xSaldoHaverTotal = xSaldoHaverTotal - .Item("xTotalHaver")

                            'Amb els dos primers comptes
                            xRow = xDataTable.Rows.Find(.Item("AsdCentreCost") & .Item("AsdCompte"))
                            ' The row checked is found under the centre code followed by the
                            ' account code, as one CenCodi key; if it is absent, the stored
                            ' figures cannot be compared.
                            If IsNothing(xRow) Then

                                xMissatge = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes", False) & ":" & fCR(1) & _
                                            Trad(12.001, "Centre de Cost :", False) & .Item("AsdCentreCost") & " " & xDescripció & fCR(1) & _
                                            Trad(9.001, "Compte :", False) & .Item("AsdCompte") & fCR(1) & _
                                            Trad(36.001, "Periode:", False) & xPeriode & fCR(2) & _
                                            xErrMsg & xErrMsg2
                                ' The user's answer becomes the continue flag for the following
                                ' grouped rows.
                                PrimeraVegadaLongitudActual = (MsgBox(xMissatge, vbYesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                xError = True

                            Else

                                Load_DeureCostos(xSaldoCompteDeure, xRow)
                                Load_HaverCostos(xSaldoCompteHaver, xRow)

                                ' The stored accumulated debit and credit for xPeriode must match
                                ' the journal sums to the cent.
                                If Round(xSaldoCompteDeure(xPeriode) - .Item("xTotalDeure"), 2) <> 0 Or Round(xSaldoCompteHaver(xPeriode) - .Item("xTotalHaver"), 2) <> 0 Then
                                    xMissatge = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes", False) & ":" & fCR(1) & _
                                                Trad(12.001, "Centre de Cost :", False) & .Item("AsdCentreCost") & " " & xDescripció & fCR(1) & _
                                                Trad(9.001, "Compte :", False) & .Item("AsdCompte") & " " & xRow.Item("CenDescripció") & fCR(1) & _
                                                Trad(36.001, "Periode:", False) & xPeriode & fCR(2) & _
                                                xErrMsg & xErrMsg2
                                    PrimeraVegadaLongitudActual = (MsgBox(xMissatge, vbYesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                    xError = True
                                End If

                            End If

                        End With

                    End If

                Next

            End If

            '--------------------------------------------------------------------------------------
            ' S'INVESTIGA EL PERIODE-1
            '--------------------------------------------------------------------------------------
            '
            xFase = "E"
            ' Repeats the reconciliation for the preceding period; this pass only reports, and it
            ' does not touch the grand totals.
            If xPeriode > 0 And Not Consolidació Then

                ' Period indices are shifted by one: period 1 checks the opening entries, period
                ' 13 uses the period-12 rule, and others use the end date of xPeriode-1.
                Select Case xPeriode
                    Case 1
                        xLinia = "Where Len(AsdCentreCost) > 0 And AscTipus='O' And Not IsNull(AscTipus) And AscData= #" & Format(DataInici, "MM/dd/yyyy") & "#"
                    Case 13
                        xLinia = "Where Len(AsdCentreCost) > 0 And Not ((AscTipus='R' Or AscTipus='T') And Not IsNull(AscTipus) And AscData= #" & Format(DataFi, "MM/dd/yyyy") & "#)"
                    Case Else
                        xLinia = "Where Len(AsdCentreCost) > 0 And AscData <= #" & Format(PeriodesDataFi(xPeriode - 1), "MM/dd/yyyy") & "# "
                End Select

                ' Same grouping query as before; only the where clause differs.
                xSQL = "SELECT AsdCentreCost, AsdCompte, Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalDeure,Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalHaver FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & xLinia & " GROUP BY AsdCentreCost, AsdCompte"
                xDataAdapter = New OleDbDataAdapter(xSQL, xConnection)
                Dim xDatatable2 As New DataTable
                xDataAdapter.Fill(xDatatable2)

                For Each xRow2 As DataRow In xDatatable2.Rows

                    If PrimeraVegadaLongitudActual Then

                        With xRow2

                            xRow = xDataTable.Rows.Find(.Item("AsdCentreCost"))
                            If IsNothing(xRow) Then
                                xDescripció = "?????"
                            Else
                                xDescripció = xRow.Item("CenDescripció")
                            End If

                            'Amb els dos primers comptes
                            xRow = xDataTable.Rows.Find(.Item("AsdCentreCost") & .Item("AsdCompte"))
                            If IsNothing(xRow) Then

                                xMissatge = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes", False) & ":" & fCR(1) & _
                                            Trad(12.001, "Centre de Cost :", False) & .Item("AsdCentreCost") & " " & xDescripció & fCR(1) & _
                                            Trad(9.001, "Compte :", False) & .Item("AsdCompte") & fCR(1) & _
                                            Trad(36.001, "Periode:", False) & xPeriode - 1 & fCR(2) & _
                                            xErrMsg & xErrMsg2
                                PrimeraVegadaLongitudActual = (MsgBox(xMissatge, vbYesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                xError = True

                            Else

                                Load_DeureCostos(xSaldoCompteDeure, xRow)
                                Load_HaverCostos(xSaldoCompteHaver, xRow)

                                ' Compares against slot xPeriode-1 of the refreshed arrays.
                                If Round(xSaldoCompteDeure(xPeriode - 1) - .Item("xTotalDeure"), 2) <> 0 Or Round(xSaldoCompteHaver(xPeriode - 1) - .Item("xTotalHaver"), 2) <> 0 Then
                                    xMissatge = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes", False) & ":" & fCR(1) & _
                                                Trad(12.001, "Centre de Cost :", False) & .Item("AsdCentreCost") & " " & xDescripció & fCR(1) & _
                                                Trad(9.001, "Compte :", False) & .Item("AsdCompte") & " " & xRow.Item("CenDescripció") & fCR(1) & _
                                                Trad(36.001, "Periode:", False) & xPeriode - 1 & fCR(2) & _
                                                xErrMsg & xErrMsg2
                                    PrimeraVegadaLongitudActual = (MsgBox(xMissatge, vbYesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                    xError = True
                                End If

                            End If

                        End With

                    End If

                Next

            End If


            ' Comprovem les sumes generals
            ' ----------------------------
            xFase = "F"
            If Not Consolidació Then
                ' Reported only if no earlier discrepancy was found, since an earlier one already
                ' prompts a rerun. This message offers no option to continue.
                If (Round(xSaldoDeureTotal, 2) <> 0 Or Round(xSaldoHaverTotal, 2) <> 0) And Not xError Then

                    xMissatge = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes", False) & ":" & fCR(1) & _
                                Trad(27, "Deure", False) & ": " & Format(xSaldoDeureTotal, NumFormat) & " " & SímbolMoneda & fCR(1) & _
                                Trad(28, "Haver", False) & ": " & Format(xSaldoHaverTotal, NumFormat) & " " & SímbolMoneda & fCR(2) & _
                                xErrMsg
                    MsgBox(xMissatge, MsgBoxStyle.Critical)
                    xError = True

                End If
            End If


            Cursor.Current = Cursors.Default
            ' True only if no pass recorded a discrepancy.
            ComprovarAcumulatsCostos = Not xError
            xConnection.Close()
            xConnection.Dispose()

        Catch ex As Exception

            ' The phase letter shows which pass failed; the connection is closed only if it was
            ' created.
            MsgBox(Trad(3200.001, "Verificar valors del pla de comptes", False) & "   fase " & xFase & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If xConnection IsNot Nothing Then
                xConnection.Close()
                xConnection.Dispose()
            End If

        End Try

    End Function

#End Region

End Class
