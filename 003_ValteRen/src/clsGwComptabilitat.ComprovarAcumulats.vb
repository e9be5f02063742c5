' Checks the accounting data for one period in three stages, reading the Comptes table once in
' descending code order and keying it by ComCodi. First it checks that each account code has a
' valid length and that each parent prefix exists. Then it checks that each parent account's
' stored debit and credit totals equal the sums gathered from the accounts below it, for periods 0
' through the requested one. Outside consolidation, it then recomputes per-account sums from the
' entry tables for the period and the one before, and compares them with the stored totals. Each
' discrepancy is shown to the user, who may continue or stop, and any discrepancy makes the
' function return False.
Option Explicit On

Imports System.Windows.Forms

Imports System.Data.OleDb

Imports ValteRen.modFuncions
Imports ValteRen.modGemWinComú

Partial Public Class clsGwComptabilitat

    ''' <summary>
    ''' xPeriode is untyped and is converted with CInt wherever it indexes the period arrays, which
    ''' hold indices 0 to 14. A larger value raises an exception that the Catch block reports.
    ''' </summary>
    Public Function ComprovarAcumulats(xPeriode) As Boolean

        Dim xMessage As String = ""
        Dim ConComptes As OleDbConnection = Nothing
        ' The result starts as False, so the exception path and every early exit return False
        ' without setting it again.
        ComprovarAcumulats = False

        Try

            Dim Sql, xSQL As String
            Dim RSComptes As OleDbDataAdapter
            Dim TbComptes As DataTable
            Dim RwC As DataRow
            Dim ClauP(0) As DataColumn

            ' xMessage records the stage reached (A to F, with sub-steps in the first loop) and is
            ' read only by the Catch message.
            xMessage = "A"

            ConComptes = New OleDbConnection(CadenaConnexió)
            ConComptes.Open()

            ' Descending order puts every child before its shorter parent, e.g. 4300002, 4300001,
            ' then 430, because a prefix sorts below any longer code that starts with it. Both
            ' loops below rely on this order.
            Sql = "Select * From Comptes Order by ComCodi DESC"
            RSComptes = New OleDbDataAdapter(Sql, ConComptes)
            TbComptes = New DataTable
            RSComptes.Fill(TbComptes)

            ' The primary key lets Rows.Find locate an account by code in the ledger comparisons.
            ClauP(0) = TbComptes.Columns("ComCodi")
            TbComptes.PrimaryKey = ClauP

            Dim RSGr As OleDbDataAdapter
            Dim RSGrupper As DataTable
            Dim LastCodi As String = "", CodiC As String = ""
            Dim NivellC As Integer
            Dim NivellIssues, Ok As Boolean
            Dim Msg As String = ""
            ' Msg1 asks the user to run the re-accumulation process. It is appended only to the
            ' ledger and grand-total messages.
            Dim Msg1 As String = Trad(3501.002, "Caldrà que efectueu el procés -Reacumular els assentaments-") & fCR(1) & Trad(3501.003, "Menú Gral. / Utilitats / Comptabilitat actual") & fCR(2)
            Dim Msg2 As String = Trad(300.003, "Voleu continuar comprovant la resta de comptes ?")

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            NivellIssues = False
            xMessage = "B"
            ' Each row is compared with the previous one (LastCodi). Answering No to any message
            ' leaves the loop, and Yes keeps checking.
            For Each RwC In TbComptes.Rows
                With RwC

                    xMessage = "B0"

                    CodiC = CStr(RwC("ComCodi"))

                    ' A result of -1 marks a code whose digit count fits no level. Such a row is
                    ' reported but still becomes LastCodi.
                    NivellC = QuinNivellÉs(CodiC)

                    If NivellC = -1 Then
                        xMessage = "B1"
                        NivellIssues = True
                        Msg = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.") & fCR(1) & Trad(9.035, "El nombre de dígits del codi de compte no és correcte.") & fCR(2) & RwC("ComCodi") & "  " & RwC("ComDescripció") & fCR(2)
                        Msg = Msg & Msg2
                        If MsgBox(Msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            'Continuar comprovant codis de comptes. Abandonem aquest primer procés
                        Else
                            Exit For
                        End If
                    Else

                        xMessage = "B2"

                        If LastCodi <> "" Then
                            If Len(CodiC) = Len(LastCodi) Then
                                ' Two consecutive codes of the same length must share the prefix
                                ' of the level above. The previous code's parent would sort
                                ' between them, so a different prefix means that parent is
                                ' missing. For example, with a three-digit level above, 4310001
                                ' right after 4300001 reports 430. Level 0 codes have no parent to
                                ' check.
                                xMessage = "B2.1"
                                'Comprovem si els nivells superiors existeixen
                                If NivellC > 0 AndAlso Left(CodiC, Nivells(NivellC - 1)) <> Left(LastCodi, Nivells(NivellC - 1)) Then
                                    NivellIssues = True
                                    Msg = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.") & fCR(1) & Trad(300.002, "Falta el compte: ") & Left(LastCodi, Nivells(NivellC - 1)) & fCR(2)
                                    Msg = Msg & Msg2
                                    If MsgBox(Msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        'Continuar comprovant codis de comptes. Abandonem aquest primer procés
                                    Else
                                        Exit For
                                    End If
                                End If
                            Else
                                xMessage = "B2.2"
                                ' A shorter code must equal the previous code's prefix at its own
                                ' level length, that is, be its parent. Otherwise that parent is
                                ' reported missing. A longer code starts a new branch and is not
                                ' checked.
                                If Len(CodiC) < Len(LastCodi) _
                                    AndAlso CodiC <> Left(LastCodi, Nivells(NivellC)) Then
                                    NivellIssues = True
                                    Msg = Trad(300.001, "ERROR en l'estructura del Pla de Comptes.") & fCR(1) & Trad(300.002, "Falta el compte: ") & Left(LastCodi, Nivells(NivellC)) & fCR(2)
                                    Msg = Msg & Msg2
                                    If MsgBox(Msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        'Continuar comprovant codis de comptes. Abandonem aquest primer procés
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' This is set for every row, including rows with errors, so the next
                    ' comparison is always against the immediately preceding code.
                    LastCodi = CStr(RwC("ComCodi"))

                End With
            Next RwC

            ' Sum checks on a broken structure would be meaningless, so any structure issue ends
            ' the function here.
            If NivellIssues Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                ComprovarAcumulats = False
                ConComptes.Close()
                ConComptes.Dispose()
                Exit Function
            End If

            xMessage = "C"

            ' TotalDeureC and TotalHaverC hold one account's stored totals per period, filled by
            ' Load_Deure and Load_Haver. MatDeureP and MatHaverP hold running sums per level and
            ' period.
            Dim TotalDeureC(14) As Double
            Dim TotalHaverC(14) As Double
            Dim MatDeureP(5, 14) As Double
            Dim MatHaverP(5, 14) As Double
            Dim LastLN, NL, NP, LastNP As Integer
            Dim I, J As Integer
            Dim LastCodiP As String

            LastLN = 0 : NL = 0 : NP = -1 : LastNP = -1
            LastCodiP = ""

            Ok = True
            NivellIssues = False
            Dim GrnTotDeure As Double = 0
            Dim GrnTotHaver As Double = 0
            For Each RwC In TbComptes.Rows
                With RwC
                    CodiC = CStr(RwC("ComCodi"))
                    NL = Len(CodiC)
                    NP = QuinNivellÉs(CodiC)

                    Ok = True

                    Load_Deure(TotalDeureC, RwC)
                    Load_Haver(TotalHaverC, RwC)

                    ' Level 0 totals for the requested period seed the grand totals. The ledger
                    ' sums are later subtracted from them, so consistent data nets to zero.
                    If NP = 0 Then
                        GrnTotDeure = GrnTotDeure + TotalDeureC(CInt(xPeriode))
                        GrnTotHaver = GrnTotHaver + TotalHaverC(CInt(xPeriode))
                    End If

                    ' A code shorter than the previous one is a parent whose children have just
                    ' been read, so its totals are checked against the sums for its level. For
                    ' example, children at level 3, 4300002 (debit 100) and 4300001 (debit 50),
                    ' were added into rows 0 to 2. Parent 430 at level 2 must then show debit 150,
                    ' matching MatDeureP(2, I) for each period I.
                    If NL < LastLN Then

                        'Comprovem acumulats de comptes que no estiguin en comptabilitzadors
                        For I = 0 To CInt(xPeriode)

                            ' Rounding the difference to 2 decimals ignores floating-point noise
                            ' below a cent.
                            If Math.Round(MatDeureP(NP, I) - TotalDeureC(I), 2) <> 0 _
                                Or Math.Round(MatHaverP(NP, I) - TotalHaverC(I), 2) <> 0 Then
                                Msg = Trad(300.011, "ERROR en la suma de subcomptes del Pla de Comptes.") & fCR(1) & Trad(9.001, "Compte :") & RwC("ComCodi") & " " & RwC("ComDescripció") & fCR(1) & Trad(36.001, "Periode :") & I & fCR(2)
                                Msg = Msg & Msg2
                                NivellIssues = True
                                If MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                                    'Continuar comprovant codis de comptes. Ignorem les dues discrepancies
                                Else
                                    Ok = False
                                    'Abandonem aquest procés
                                    Exit For
                                End If
                            End If
                        Next

                        ' Only a No answer sets Ok to False, which also ends the outer loop.
                        If Ok = False Then Exit For

                        ' This level and all deeper ones restart from zero, so the next sibling
                        ' branch is summed on its own. Levels above keep accumulating. The
                        ' parent's own totals are not added upward, so higher levels sum only
                        ' accounts handled in the Else branch.
                        For I = NP To 4
                            For J = 0 To CInt(xPeriode)
                                MatDeureP(I, J) = 0
                                MatHaverP(I, J) = 0
                            Next
                        Next

                    Else

                        ' An account not shorter than its predecessor adds each period's totals to
                        ' every level above its own, from 0 to NP-1.
                        For I = 0 To NP - 1
                            For J = 0 To CInt(xPeriode)
                                MatDeureP(I, J) = MatDeureP(I, J) + TotalDeureC(J)
                                MatHaverP(I, J) = MatHaverP(I, J) + TotalHaverC(J)
                            Next
                        Next

                    End If

                    LastCodiP = CStr(RwC.Item("ComCodi"))
                    LastLN = NL
                    LastNP = NP

                End With
            Next RwC

            ' A sum error ends the function before the ledger is queried. Past this point Ok is
            ' True, because it only becomes False together with NivellIssues.
            If NivellIssues Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                ComprovarAcumulats = False
                ConComptes.Close()
                ConComptes.Dispose()
                Exit Function
            End If

            xMessage = "D"
            xSQL = ""
            ' In consolidation mode the ledger and grand-total checks are skipped, so only the
            ' first two stages decide the result.
            If Consolidació = False Then
                ' The filter picks the entries behind each stored period total. Period 0 keeps
                ' only opening entries (type 'O') dated DataInici, and 13 takes every entry.
                ' Period 12 takes all entries except R or T entries on DataFi, and any other
                ' period takes entries up to that period's end date.
                Select Case xPeriode
                    Case 0 'Saldos Anteriors
                        xSQL = "Where AscTipus='O' And Not IsNull(AscTipus) And AscData= #" & Format(DataInici, "MM/dd/yyyy") & "#"
                    Case 13 'Resultats
                        xSQL = ""
                    Case 12
                        xSQL = "Where Not ((AscTipus='R' Or AscTipus='T') And Not IsNull(AscTipus) And AscData= #" & Format(DataFi, "MM/dd/yyyy") & "#)"
                    Case Else
                        xSQL = "Where AscData <= #" & Format(PeriodesDataFi(CInt(xPeriode)), "MM/dd/yyyy") & "# "
                End Select

                ' Sums each account's entry lines into debit (AsdDH = 'D') and credit (any other
                ' value) totals. The lines are joined to their headers so the filter can use
                ' header type and date, with dates written month-first between # signs.
                Sql = "SELECT AsdCompte, Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalDeure,Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalHaver " &
                      "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " &
                      xSQL & " GROUP BY AsdCompte"
                RSGr = New OleDbDataAdapter(Sql, ConComptes)
                RSGrupper = New DataTable
                RSGr.Fill(RSGrupper)

                For Each RwGr As DataRow In RSGrupper.Rows

                    ' After a No answer, Ok stays False and the remaining rows are skipped
                    ' silently, including those of the next stage.
                    If Ok Then
                        ' Every ledger row is subtracted, whether or not its account is found. The
                        ' grand totals therefore end at zero only when the level 0 stored totals
                        ' equal all entry sums.
                        GrnTotDeure = GrnTotDeure - RwGr("xTotalDeure")
                        GrnTotHaver = GrnTotHaver - RwGr("xTotalHaver")
                        ' An account that has entries but is absent from Comptes is reported as an
                        ' error.
                        RwC = TbComptes.Rows.Find(RwGr("AsdCompte"))
                        If IsNothing(RwC) Then
                            Msg = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes") & ":" & fCR(1) & Trad(9.001, "Compte :") & RwGr("AsdCompte") & fCR(1) & Trad(36.001, "Periode:") & xPeriode & fCR(2) & Msg1 & Msg2
                            Ok = (MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                            NivellIssues = True
                        Else

                            Load_Deure(TotalDeureC, RwC)
                            Load_Haver(TotalHaverC, RwC)

                            ' The stored total for the requested period must match the entry sum
                            ' to within a cent.
                            If Math.Round(TotalDeureC(CInt(xPeriode)) - RwGr("xTotalDeure"), 2) <> 0 _
                            Or Math.Round(TotalHaverC(CInt(xPeriode)) - RwGr("xTotalHaver"), 2) <> 0 Then
                                Msg = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes") & ":" & fCR(1) & Trad(9.001, "Compte :") & RwGr("AsdCompte") & " " & RwC("ComDescripció") & fCR(1) & Trad(36.001, "Periode:") & xPeriode & fCR(2) & Msg1 & Msg2
                                Ok = (MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                NivellIssues = True
                            End If
                        End If
                    End If 'error pla de comptes
                Next
            End If

            xMessage = "E"
            ' Repeats the ledger comparison for the previous period. The Case labels are shifted
            ' by one so the previous period gets the filter above: 1 selects opening entries, 13
            ' applies period 12's rule, and others use the end date of xPeriode - 1. The grand
            ' totals are not updated here.
            If xPeriode > 0 And Consolidació = False Then

                Select Case xPeriode
                    Case 1 'Saldos Anteriors
                        xSQL = "Where AscTipus='O' And Not IsNull(AscTipus) And AscData= #" & Format(DataInici, "MM/dd/yyyy") & "#"
                    Case 13 'Resultats
                        xSQL = "Where Not ((AscTipus='R' Or AscTipus='T') And Not IsNull(AscTipus) And AscData= #" & Format(DataFi, "MM/dd/yyyy") & "#)"
                    Case Else
                        xSQL = "Where AscData <= #" & Format(PeriodesDataFi(CInt(xPeriode - 1)), "MM/dd/yyyy") & "# "
                End Select

                Sql = "SELECT AsdCompte, Sum(IIf([AsdDH]='D',[AsdImport],0)) AS xTotalDeure,Sum(IIf([AsdDH]='D',0,[AsdImport])) AS xTotalHaver " &
                      "FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " &
                      xSQL & " GROUP BY AsdCompte"
                RSGr = New OleDbDataAdapter(Sql, ConComptes)
                RSGrupper = New DataTable
                RSGr.Fill(RSGrupper)

                For Each RwGr As DataRow In RSGrupper.Rows
                    If Ok Then
                        RwC = TbComptes.Rows.Find(RwGr("AsdCompte"))
                        If IsNothing(RwC) Then
                            Msg = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes") & ":" & fCR(1) & Trad(9.001, "Compte :") & RwGr("AsdCompte") & fCR(1) & Trad(36.001, "Periode:") & (xPeriode - 1) & fCR(2) & Msg1 & Msg2
                            Ok = (MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                            NivellIssues = True
                        Else
                            Load_Deure(TotalDeureC, RwC)
                            Load_Haver(TotalHaverC, RwC)
                            If Math.Round(TotalDeureC(CInt(xPeriode - 1)) - RwGr("xTotalDeure"), 2) <> 0 _
                            Or Math.Round(TotalHaverC(CInt(xPeriode - 1)) - RwGr("xTotalHaver"), 2) <> 0 Then
                                Msg = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes") & ":" & fCR(1) & Trad(9.001, "Compte :") & RwGr("AsdCompte") & " " & RwC("ComDescripció") & fCR(1) & Trad(36.001, "Periode:") & (xPeriode - 1) & fCR(2) & Msg1 & Msg2
                                Ok = (MsgBox(Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.Yes)
                                NivellIssues = True
                            End If
                        End If

                    End If
                Next

            End If 'If xPeriode > 0 Then

            xMessage = "F"
            ' This check runs only when no discrepancy was reported. It covers only the requested
            ' period, and it shows no Continue choice because it is the last check.
            If Consolidació = False AndAlso (Math.Round(GrnTotDeure, 2) <> 0 Or Math.Round(GrnTotHaver, 2) <> 0) And Not NivellIssues Then
                Msg = Trad(3501.001, "ERROR en els valors acumulats al Pla de Comptes") & ":" & fCR(1) & Trad(27, "Deure") & ": " & Format(GrnTotDeure, NumFormat) & " " & SímbolMoneda & fCR(1) & Trad(28, "Haver") & ": " & Format(GrnTotHaver, NumFormat) & " " & SímbolMoneda & fCR(2) & Msg1
                MsgBox(Msg, MsgBoxStyle.Critical)
                NivellIssues = True
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Returns True only when every stage ran without reporting a discrepancy.
            ComprovarAcumulats = Not NivellIssues

            ConComptes.Close()
            ConComptes.Dispose()

        Catch ex As Exception
            ' Any exception, including an out-of-range period, ends here. The connection is
            ' released if it was created, and the result stays False.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            If ConComptes IsNot Nothing Then
                ConComptes.Close()
                ConComptes.Dispose()
            End If
            ' The stage code from xMessage is shown so the user can see where the check stopped.
            MsgBox(Trad(3200.001, "Verificar valors del pla de comptes") & "   fase " & xMessage & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

End Class
