' Clears budget links from the AssentDet lines behind each selected grid row and then merges those
' lines, each row being identified by its entry number (AscNúmero), account (AsdCompte) and
' journal (AscDiari). After the precondition checks and one overall confirmation, a single OleDb
' connection is opened and every statement for every row runs on it. For each row a question
' decides the path: keeping the cost centre clears PreId and PrePParId and then collapses lines
' per AsdCentreCost, while the other answer collapses the row's lines into one line whose centre
' is blanked. The three boxes txtAssignaCentre, txtAssignaPressupost and txtAssignaPartida narrow
' which lines are touched, and every combination with at least one filled box asks for its own
' confirmation. Each merge reads the amount total before deleting, writes it onto one surviving
' line and passes the header id to RenumerarLiniesDetall; the grid is reloaded once after the last
' row.
Imports GemBusiness
Imports GemBusiness.clsBaseDeDades

Partial Public Class frmAdjudicacions


    ''' <summary>
    ''' Handles the button click and runs every statement as soon as it is built, with no
    ''' transaction around them, so an exception part way through keeps whatever earlier rows and
    ''' statements already wrote. The exception is shown by the Catch below, and the connection and
    ''' cursor are cleaned up in Finally.
    ''' </summary>
    Private Sub btnEsborraValors_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsborraValors.Click
        ' Declared before the Try so that Finally can dispose it, whether the method fails before
        ' the connection opens, while it opens, or after it has opened.
        Dim oCnx As OleDb.OleDbConnection = Nothing
        Try
            ' xComprovacioFinalAssigna gates the whole action: on False the method returns before
            ' any prompt appears and before any connection exists, and it shows no message of its
            ' own here.
            If xComprovacioFinalAssigna() = False Then Exit Sub
            ' An empty grid returns silently. Only a grid that has rows but no selection gets the
            ' message below.
            If dgv1.Rows.Count = 0 Then Exit Sub
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False))
                Exit Sub
            End If
            Dim clPar As New clsGwPartides
            Dim drLinea As DataGridViewRow
            Dim nasdNumero As Long
            Dim sComptePartidaComp As String, sDiariPartidaComp As String
            Dim Primer As Long
            Dim sSelect As String
            Dim oCmd As OleDb.OleDbCommand
            Dim nComptador As Long
            ' Set only when a clearing step has actually changed lines, or when a branch was
            ' confirmed on the no-keep path. It decides whether the merge step runs for the
            ' current row, and it is reset at the start and end of each row so one row's result
            ' never carries into the next.
            Dim bExecutar As Boolean = False
            Dim nIdAssent As Integer
            ' Bilingual text, Catalan before {ES} and Spanish after, handed whole to Trad. Each #
            ' placeholder is replaced after translation with the number of selected rows, so
            ' selecting 3 rows gives "les 3 línies".
            Dim sMissatge As String =
                "Segur que voleu actualitzar les # línies seleccionades ?{ES}¿ Seguro que desea actualizar las # lineas seleccionadas ?"
            sMissatge = Replace(Trad(sMissatge, "", False), "#", Me.dgv1.SelectedRows.Count)
            ' The default cursor stays on while the question is open. No is the default button,
            ' and any answer other than Yes returns before the connection is created.
            Me.Cursor = Cursors.Default
            If MsgBox(sMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' One connection serves the whole loop. Every command below is built on it, and it is
            ' also passed to RenumerarLiniesDetall, so renumbering runs on the same open
            ' connection.
            oCnx = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            oCnx.Open()
            Dim mssq As String
            ' Created once and reused for the renumbering call of every selected row.
            Dim objcntn As New clsGwAssentCap
            ' Rows are taken in SelectedRows order and are not deduplicated, so two selected rows
            ' with the same entry, account and journal are processed twice, the second time
            ' against lines the first pass has already merged.
            For Each drLinea In dgv1.SelectedRows
                bExecutar = False
                ' The entry number is concatenated into the SQL as a bare number. Account and
                ' journal are text and go between single quotes.
                nasdNumero = drLinea.Cells("AscNúmero").Value
                ' Single quotes are doubled so that the code can sit inside a '...' SQL literal.
                ' For example, a code written O'B becomes O''B in every statement of this row.
                sComptePartidaComp = Replace(drLinea.Cells("AsdCompte").Value, "'", "''")
                sDiariPartidaComp = Replace(drLinea.Cells("AscDiari").Value, "'", "''")
                ' Counts this row's lines whose linked budget has PreBaixa = True. Lines with no
                ' budget get NULL from the LEFT JOIN and are not counted.
                mssq = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) WHERE AscNúmero = " & nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" & sDiariPartidaComp & "' AND pr.PreBaixa = True"
                oCmd = New OleDb.OleDbCommand(mssq, oCnx)
                nComptador = oCmd.ExecuteScalar
                ' This is only a warning. Every later statement in this method selects lines with
                ' PreBaixa = False or no budget link, so withdrawn-budget lines are left as they
                ' are.
                If nComptador > 0 Then
                    sMissatge =
                        Trad(
                            "Aquest assentament conté pressuposts donats de baixa,  aquests no s'esborran" & vbNewLine &
                            "Voleu continuar?{ES}Este asiento cuenta con presupuestos dados de baja, estos no se eliminaran. " & vbNewLine &
                            "¿Desea continuar?", MsgBoxStyle.Exclamation, False)
                    ' Answering No leaves the whole method. Remaining selected rows are skipped,
                    ' changes already written for earlier rows stay in place, the grid is not
                    ' reloaded, and Finally still disposes the connection and resets the cursor.
                    If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                End If

                ' Asked once for every selected row. Yes takes the per-centre path that keeps
                ' AsdCentreCost; any other answer goes to the Else branch, which merges into one
                ' line and blanks its centre.
                sMissatge = _
                    Trad(
                        "Voleu conservar el centre de cost ?{ES}¿Desea conservar el centro de coste?", "", False)
                ' The eight ElseIf conditions below cover every empty or filled combination of the
                ' three filter boxes, so exactly one of them runs for the row.
                If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ' Runs with no extra confirmation. The UPDATE requires pr.PreBaixa = False, so
                    ' lines with no budget, which get NULL from the join, are not changed, and
                    ' neither are withdrawn ones.
                    If txtAssignaCentre.Text = "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text = "" _
                    Then
                        'que no esta filtrant per res i s'esborra qualsevol subpartida, independentment del centre de cost en ús
                        'que esborri del cos de l'assent tota les subpartides que estaven en ús i passa el projecte pressuposatari a null
                        sSelect =
                            "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                            nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp & "' AND pr.PreBaixa = False"
                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        ' ExecuteScalar returns the first AsdIdDet found, or Nothing when no line
                        ' matches, which converts to 0 in Primer.
                        Primer = oCmd.ExecuteScalar
                        sSelect =
                            "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                            nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp & "' AND pr.PreBaixa = False"
                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        ' ExecuteNonQuery returns the number of lines changed. Only a positive
                        ' count arms the merge, so a row with nothing left to clear keeps its
                        ' lines as they are.
                        nComptador = oCmd.ExecuteNonQuery
                        If nComptador > 0 Then
                            bExecutar = True
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text = _
                        "" Then
                        'que està filtrant per C.C i s'esborra qualsevol subpartida amb aquest C.C
                        'que esborri del cos de l'assent les subpartides de les quals el c.c és igual al filtrat pel txtAssignarCC
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                vbNewLine & " ¿Desea Continuar?", "", False)
                        ' In this combination the SELECT runs before the user answers. The
                        ' confirmation below guards only the UPDATE.
                        sSelect =
                            "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                            nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp & "' AND pr.PreBaixa = False AND ad.AsdCentreCost = " &
                            aSqlString(txtAssignaCentre.Text, False)
                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        Primer = oCmd.ExecuteScalar
                        ' Declining leaves bExecutar False, so this row skips the merge step
                        ' entirely.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If


                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text = _
                        "" Then
                        'que esborri del cos de l'assent les subpartides del projecte pressupostari filtrat per el text del txtAssignaPresupost 
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el pressupost " & txtAssignaPressupost.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el presupuesto " & _
                                txtAssignaPressupost.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        ' The budget filter compares pr.PreCodi with the box text, so only lines
                        ' whose joined budget code equals it are cleared. A line without a budget
                        ' cannot match.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per la partida " & txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por la partida " & _
                                txtAssignaPartida.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            'que esborri del cos de l'assentament les subpartides amb aquesat partida excat al codi partida del txtAssignapartida
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " & nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" & sDiariPartidaComp & "' AND pr.PreBaixa = False And pa.ParCodi = " & aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text = _
                        "" Then
                        'que filtra per C.C i pressupost i esborra els detalls que compleixin les dues coses
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & " i per el pressupost " &
                                txtAssignaPressupost.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                " y por el presupuesto " & txtAssignaPressupost.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The two filters are combined with AND, so a line is cleared only when
                        ' both its centre and its budget code match the boxes.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el pressupost " & txtAssignaPressupost.Text & " i la partida " &
                                txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el presupuesto " &
                                txtAssignaPressupost.Text & " y la partida " & txtAssignaPartida.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The budget and partida filters are combined with AND, and both are
                        ' tested through the joined Pressupost and Partides rows.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & " i per la partida " &
                                txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                " y por la partida " & txtAssignaPartida.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The centre and partida filters are combined with AND. The centre is a
                        ' column of AssentDet itself; the partida comes through the join.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & ", per el pressupost " &
                                txtAssignaPressupost.Text & " i per la partida " & txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                ", por el presupuesto " & txtAssignaPressupost.Text & " y por la partida " &
                                txtAssignaPartida.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        ' All three filters apply together, so a line must match the centre, the
                        ' budget code and the partida code to be cleared.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "SELECT ad.AsdIdDet FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId)  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False" & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Primer = oCmd.ExecuteScalar
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND pr.PreBaixa = False" & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False) & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            If nComptador > 0 Then
                                bExecutar = True
                            End If
                        End If

                    End If

                    ' Runs only when clearing changed at least one line. It groups the row's
                    ' active or unassigned lines by AsdCentreCost, then for each centre keeps one
                    ' line, deletes the others and writes the centre total onto the line that is
                    ' kept.
                    If bExecutar = True Then
                        'Calcular el total real del detall de l'assentament

                        mSelect =
                            "SELECT COUNT(*) FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                            nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp &
                            "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                        oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                        ' nComptador now holds the number of active or unassigned lines, meaning
                        ' PreBaixa False or PreId 0 or NULL. It sizes the arrays below, because
                        ' there cannot be more centre groups than lines.
                        nComptador = oCmd.ExecuteScalar
                        mSelect =
                            "SELECT SUM(ad.AsdImport), ad.AsdCentreCost FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                            nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp &
                            "' AND (pr.PreBaixa = False Or ad.PreId = 0 Or ad.PreId Is NULL) "
                        ' One reader row per centre, with column 0 holding the summed amount and
                        ' column 1 holding the centre code.
                        mSelect += " GROUP BY ad.AsdCentreCost"
                        oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                        Dim drTotal As OleDb.OleDbDataReader = oCmd.ExecuteReader()

                        Dim dimensio As Long
                        dimensio = nComptador
                        ' VB array sizes are upper bounds, so each array has nComptador + 1 slots.
                        ' For example, 4 lines spread over 2 centres give 5 slots, of which the
                        ' read loop fills slots 0 and 1.
                        Dim dTotDet(dimensio) As Double
                        Dim cCentreCostDetAssentament(dimensio) As String

                        Dim i As Integer = 0
                        Dim jj As Integer = 0

                        ' jj walks the two columns of the current reader row and goes back to 0
                        ' for the next row, while i counts groups. Centre codes get their quotes
                        ' doubled because they are later placed between quotes in SQL.
                        While drTotal.Read
                            dTotDet(i) = drTotal(jj)
                            jj += 1
                            cCentreCostDetAssentament(i) = Replace(drTotal(jj), "'", "''")
                            jj = 0
                            i += 1
                        End While
                        ' The reader is closed before the per-centre commands run on the same
                        ' connection.
                        drTotal.Close()
                        Dim nGrups As Integer = i
                        i = 0
                        'fi del càlcul, a partir d'ací repartirem pel centre de cost

                        Dim TotalPressupostari As Double

                        ' For Each visits every slot, including the trailing ones the reader never
                        ' filled. The nGrups check stops before those, and i keeps the slot index
                        ' in step with dTotDet.
                        For Each CCentreC As String In cCentreCostDetAssentament
                            If i >= nGrups Then Exit For
                            ' The centre total is read before anything is deleted, restricted to
                            ' the row's account, the current centre and active or unassigned
                            ' lines.
                            mSelect =
                                "SELECT SUM(ad.AsdImport) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) WHERE ac.AscNúmero = " &
                                nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND ad.AsdCentreCost = '" & CCentreC &
                                "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                            oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                            Dim nTot As Object
                            nTot = oCmd.ExecuteScalar
                            ' When no line matches, the sum is NULL and TotalPressupostari is left
                            ' as it was.
                            If Not IsDBNull(nTot) Then
                                TotalPressupostari = oCmd.ExecuteScalar
                            End If
                            'recuperar l'ID del detall
                            mSelect =
                                "SELECT TOP 1 ad.AsdIdDet FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                                nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp &
                                "' AND ad.AsdCentreCost = '" & CCentreC & "' AND ac.AscDiari = '" & sDiariPartidaComp &
                                "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                            ' The first line returned for this centre becomes the survivor: it is
                            ' excluded from the DELETE and receives the total. The query has no
                            ' ORDER BY, so which line that is depends on the order the engine
                            ' returns.
                            oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                            Dim nidLiniaD As Integer
                            nidLiniaD = oCmd.ExecuteScalar
                            mSelect =
                                "SELECT TOP 1 ad.AsdIdCap FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                                nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp &
                                "' AND ad.AsdCentreCost = '" & CCentreC & "' AND ac.AscDiari = '" & sDiariPartidaComp &
                                "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                            oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                            ' nIdAssent is overwritten for each centre. The value from the last
                            ' centre processed is the one passed to RenumerarLiniesDetall after
                            ' the loop.
                            nIdAssent = oCmd.ExecuteScalar
                            'recuperar el total original de l'assentament
                            sSelect =
                                "SELECT SUM(ad.AsdImport) FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                                nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp &
                                "' AND ad.AsdCentreCost = '" & CCentreC & "' AND ad.AsdIdDet <> " & nidLiniaD &
                                " AND ac.AscDiari = '" & sDiariPartidaComp &
                                "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND  (
                                            ((Left(ad.AsdCompte, 1))='6')
                                            Or ((Left(ad.AsdCompte, 2))='20')
                                            Or ((Left(ad.AsdCompte, 2))='21')
                                            Or ((Left(ad.AsdCompte, 2))='22')
                                            Or ((Left(ad.AsdCompte, 2))='23')
                                            OR (ad.AsdCompte ='5240000')
                                        ) "

                            ' Sums the centre's other lines, meaning all except the survivor,
                            ' restricted to the listed account prefixes. When nothing matches the
                            ' sum is NULL and nImportOriginal is set to 0.
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            Dim nImportOriginal As Double
                            Dim nTotalOriginal As Object
                            nTotalOriginal = oCmd.ExecuteScalar
                            If Not (IsDBNull(nTotalOriginal)) Then
                                nImportOriginal = oCmd.ExecuteScalar
                            Else : nImportOriginal = 0
                            End If
                            'esborrar (fer canvi del import) les subpartidas que tinguin est C.C
                            sSelect =
                                "DELETE ad.* FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                                nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp &
                                "' AND ad.AsdCentreCost = '" & CCentreC & "' AND ad.AsdIdDet <> " & nidLiniaD &
                                " AND ac.AscDiari = '" & sDiariPartidaComp &
                                "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND  (
                                            ((Left(ad.AsdCompte, 1))='6')
                                            Or ((Left(ad.AsdCompte, 2))='20')
                                            Or ((Left(ad.AsdCompte, 2))='21')
                                            Or ((Left(ad.AsdCompte, 2))='22')
                                            Or ((Left(ad.AsdCompte, 2))='23')
                                            OR (ad.AsdCompte ='5240000')
                                        ) "

                            ' Deletes the centre's other lines under the same conditions.
                            ' AsdCompte is fixed to this row's account, so the prefix test is all
                            ' or nothing: for account 6290000 every such line qualifies, while for
                            ' 4000000 none does and nothing is deleted.
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            nComptador = oCmd.ExecuteNonQuery
                            ' The total was read before the DELETE, so writing it onto the
                            ' survivor preserves the centre's amount. For example, lines of 100,
                            ' 50 and 25 become a single line of 175.
                            If nComptador > 0 Then
                                'en el cas que s'hagi esborrat qualsevol registre canviar el import de la subpartida on pertoca (la primera subpartida amb aquest centre de cost)
                                sSelect =
                                    "UPDATE AssentDet ad LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId SET ad.AsdImport = " &
                                    aSqlPunt(TotalPressupostari) & " WHERE ad.AsdIdDet = " & nidLiniaD &
                                    " AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                                oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                                nComptador = oCmd.ExecuteNonQuery()
                            End If


                            ' With all boxes empty, the survivor is also set to dTotDet(i), the
                            ' grouped sum for this slot. This happens even when the DELETE removed
                            ' nothing; with any filter filled, only the update above applies.
                            If txtAssignaCentre.Text = "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text = _
                                "" Then
                                sSelect =
                                    "UPDATE AssentDet ad LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId SET ad.AsdImport = " &
                                    aSqlPunt(dTotDet(i)) & " WHERE ad.AsdIdDet = " & nidLiniaD &
                                    " AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                                oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                                nComptador = oCmd.ExecuteNonQuery()
                            End If
                            ' Moves to the next slot, so that the next centre reads its own
                            ' grouped sum from dTotDet.
                            i += 1
                        Next
                        'ací hem de renumerar
                        objcntn.RenumerarLiniesDetall(LaActual, nIdAssent, oCnx)
                    End If
                    ' Resets bExecutar so that the next selected row starts with the merge step
                    ' disarmed.
                    bExecutar = False
                Else
                    ' On this path the row's lines are merged into one line with its centre
                    ' blanked. The total and the survivor are found before any change, under the
                    ' same conditions and filters, so the survivor is one of the lines that were
                    ' summed.
                    bExecutar = False
                    ' The total covers every active or unassigned line of this entry, account and
                    ' journal on the listed account prefixes, narrowed by any filters given.
                    mSelect =
                        "SELECT SUM(ad.AsdImport) FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                        nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                        sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                        " AND  (
                                        ((Left(ad.AsdCompte, 1))='6')
                                        Or ((Left(ad.AsdCompte, 2))='20')
                                        Or ((Left(ad.AsdCompte, 2))='21')
                                        Or ((Left(ad.AsdCompte, 2))='22')
                                        Or ((Left(ad.AsdCompte, 2))='23')
                                        OR (ad.AsdCompte ='5240000')
                                    ) "
                    ' Each filled box adds one more AND condition, so the total covers only lines
                    ' matching every given filter. For example, filling the centre and budget
                    ' boxes adds two conditions.
                    If txtAssignaCentre.Text <> "" Then mSelect += " AND ad.AsdCentreCost =  " & aSqlString(txtAssignaCentre.Text, False) & " "
                    If txtAssignaPressupost.Text <> "" Then mSelect += " AND pr.PreCodi =  " & aSqlString(txtAssignaPressupost.Text, False) & " "
                    If txtAssignaPartida.Text <> "" Then mSelect += " AND pa.ParCodi =  " & aSqlString(txtAssignaPartida.Text, False) & " "
                    oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                    Dim nTOT As Object
                    Dim nTotSumaDets As Double
                    nTOT = oCmd.ExecuteScalar
                    ' When no line matches, the sum comes back NULL or Nothing, and nTotSumaDets
                    ' keeps its default of 0.
                    If IsNothing(nTOT) = False And IsDBNull(nTOT) = False Then
                        nTotSumaDets = nTOT
                    End If
                    mSelect =
                        "SELECT TOP 1 ad.AsdIdDet FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                        nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                        sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                        " AND  (
                                ((Left(ad.AsdCompte, 1))='6')
                                Or ((Left(ad.AsdCompte, 2))='20')
                                Or ((Left(ad.AsdCompte, 2))='21')
                                Or ((Left(ad.AsdCompte, 2))='22')
                                Or ((Left(ad.AsdCompte, 2))='23')
                                OR (ad.AsdCompte ='5240000')
                            ) "
                    ' These are the same filters that were added to the sum, so the line picked
                    ' here is always among the summed lines when any line matches.
                    If txtAssignaCentre.Text <> "" Then mSelect += " AND ad.AsdCentreCost =  " & aSqlString(txtAssignaCentre.Text, False) & " "
                    If txtAssignaPressupost.Text <> "" Then mSelect += " AND pr.PreCodi =  " & aSqlString(txtAssignaPressupost.Text, False) & " "
                    If txtAssignaPartida.Text <> "" Then mSelect += " AND pa.ParCodi =  " & aSqlString(txtAssignaPartida.Text, False) & " "


                    oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                    Dim nIdLiniaDetall As Integer
                    ' When no line matches, ExecuteScalar gives Nothing, which converts to 0. The
                    ' updates and the DELETE below then use AsdIdDet = 0.
                    nIdLiniaDetall = oCmd.ExecuteScalar
                    ' Runs with no confirmation. It writes the total, blanks the centre and sets
                    ' PrePParId and PreId to 0 rather than NULL; the value 0 still passes the
                    ' later "ad.PreId = 0" tests. bExecutar is set whether or not a line changed.
                    If txtAssignaCentre.Text = "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text = "" _
                    Then
                        'que no esta filtrant per res i s'esborra qualsevol subpartida, independentment del centre de cost en ús
                        sSelect =
                            "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) SET ad.AsdImport = " & aSqlPunt(nTotSumaDets) & ", ad.AsdCentreCost = '', ad.PrePParId = 0, ad.PreId = 0  WHERE AscNúmero = " &
                            nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp &
                            "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " & " AND ad.AsdIdDet = " &
                            nIdLiniaDetall
                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        oCmd.ExecuteNonQuery()
                        bExecutar = True
                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text = _
                        "" Then
                        'que està filtrant per C.C i s'esborra qualsevol subpartida amb aquest C.C
                        'que esborri del cos de l'assent les subpartides de les quals el c.c és igual al filtrat pel txtAssignarCC
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                vbNewLine & " ¿Desea Continuar?", "", False)

                        ' With only the centre filter filled, just AsdCentreCost is blanked on the
                        ' survivor, and its PreId and PrePParId are kept.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.AsdCentreCost = ''  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If
                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text = _
                        "" Then
                        'que esborri del cos de l'assent les subpartides del projecte pressupostari filtrat per el text del txtAssignaPresupost 
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el pressupost " & txtAssignaPressupost.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el presupuesto " & _
                                txtAssignaPressupost.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' This path blanks the centre and nulls both budget links on the
                            ' survivor only.
                            sSelect =
                                "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.AsdCentreCost = '', ad.PreId = null, ad.PrePParid = null  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If
                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per la partida " & txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por la partida " & _
                                txtAssignaPartida.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        ' The partida test comes through Partides, joined on ad.PrePParId, so a
                        ' survivor with no partida link cannot match.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            'que esborri del cos de l'assentament les subpartides amb aquesat partida excat al codi partida del txtAssignapartida
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON ad.PrePParId = pa.ParId) set ad.AsdCentreCost = '', ad.PreId = null, ad.PrePParid = null  WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If
                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text = _
                        "" Then
                        'que filtra per C.C i pressupost i esborra els detalls que compleixin les dues coses
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & " i per el pressupost " &
                                txtAssignaPressupost.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                " y por el presupuesto " & txtAssignaPressupost.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The survivor is updated only if it matches both the centre and the
                        ' budget code. It was selected with these same filters, so it does match
                        ' when it exists.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) set ad.AsdCentreCost = '', ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False) & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If
                    ElseIf txtAssignaCentre.Text = "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el pressupost " & txtAssignaPressupost.Text & " i per la partida " &
                                txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el presupuesto " &
                                txtAssignaPressupost.Text & " y por la partida " & txtAssignaPartida.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The survivor must match both the budget code and the partida code, the
                        ' same pair used when it was picked.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON ad.PrePParId = pa.ParId) set ad.AsdCentreCost = '', ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text = "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & " i per la partida " &
                                txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                " y por la partida " & txtAssignaPartida.Text & vbNewLine &
                                " ¿Desea Continuar?", "", False)
                        ' The survivor must match both the centre and the partida code before it
                        ' is blanked and loses its links.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON ad.PrePParId = pa.ParId) set ad.AsdCentreCost = '', ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If

                    ElseIf txtAssignaCentre.Text <> "" And txtAssignaPressupost.Text <> "" And txtAssignaPartida.Text <> _
                        "" Then
                        sMissatge =
                            Trad(
                                "Atenció s'està filtrant per el C.C " & txtAssignaCentre.Text & ", per el pressupost " &
                                txtAssignaPressupost.Text & " i la partida " & txtAssignaPartida.Text & vbNewLine &
                                " Voleu Continuar?{ES}Antención se está filtrando por el C.C " & txtAssignaCentre.Text &
                                ", por el presupuesto " & txtAssignaPressupost.Text & " y la partida " &
                                txtAssignaPartida.Text & vbNewLine & " ¿Desea Continuar?", "", False)
                        ' All three filters must match on the survivor, exactly as they did in the
                        ' query that picked it.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            sSelect =
                                "UPDATE (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) set ad.AsdCentreCost = '', ad.PrePParId = null, ad.PreId = null WHERE AscNúmero = " &
                                nasdNumero & " AND AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                                sDiariPartidaComp & "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                                " AND ad.AsdIdDet = " & nIdLiniaDetall & " AND ad.AsdCentreCost = " &
                                aSqlString(txtAssignaCentre.Text, False) & " AND pr.PreCodi = " &
                                aSqlString(txtAssignaPressupost.Text, False) & " AND pa.ParCodi = " &
                                aSqlString(txtAssignaPartida.Text, False)
                            oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                            oCmd.ExecuteNonQuery()
                            bExecutar = True
                        End If
                    End If
                    ' The merge runs whenever a branch above was confirmed, or when the no-filter
                    ' path ran, even if its UPDATE changed no line.
                    If bExecutar = True Then
                        'esborrar (fer canvi del import) les subpartidas que tinguin est C.C
                        sSelect =
                            "DELETE ad.* FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                            nasdNumero & " AND ad.AsdCompte = '" & sComptePartidaComp & "' AND ad.AsdIdDet <> " &
                            nIdLiniaDetall & " AND ac.AscDiari = '" & sDiariPartidaComp &
                            "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) " &
                            " AND  (
                                ((Left(ad.AsdCompte, 1))='6')
                                Or ((Left(ad.AsdCompte, 2))='20')
                                Or ((Left(ad.AsdCompte, 2))='21')
                                Or ((Left(ad.AsdCompte, 2))='22')
                                Or ((Left(ad.AsdCompte, 2))='23')
                                OR (ad.AsdCompte ='5240000')
                            ) "
                        ' The same filters as the total are appended, so the lines deleted are the
                        ' summed lines other than the survivor. The survivor is kept by its id
                        ' even though its centre or links may already have been cleared.
                        If txtAssignaCentre.Text <> "" Then sSelect = sSelect & " AND ad.AsdCentreCost =  " & aSqlString(txtAssignaCentre.Text, False) & " "
                        If txtAssignaPressupost.Text <> "" Then sSelect = sSelect & " AND pr.PreCodi =  " & aSqlString(txtAssignaPressupost.Text, False) & " "
                        If txtAssignaPartida.Text <> "" Then sSelect = sSelect & " AND pa.ParCodi =  " & aSqlString(txtAssignaPartida.Text, False) & " "

                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        nComptador = oCmd.ExecuteNonQuery()
                        ' The survivor receives the precomputed total, matched by id alone with no
                        ' budget condition. For example, three lines of 40, 35 and 25 leave one
                        ' line of 100.
                        sSelect = "UPDATE AssentDet SET AsdImport = " & aSqlPunt(nTotSumaDets) & " WHERE AsdIdDet = " & nIdLiniaDetall
                        oCmd = New OleDb.OleDbCommand(sSelect, oCnx)
                        oCmd.ExecuteNonQuery()

                        ' The survivor passed this condition when it was picked, and the paths
                        ' that change it set PreId to 0 or NULL, so a header id is still found for
                        ' the renumbering call.
                        mSelect =
                            "SELECT TOP 1 ad.AsdIdCap FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " &
                            nasdNumero & " And ad.AsdCompte = '" & sComptePartidaComp & "' AND ac.AscDiari = '" &
                            sDiariPartidaComp &
                            "' AND  (pr.PreBaixa = False OR ad.PreId = 0 OR ad.PreId IS NULL) "
                        oCmd = New OleDb.OleDbCommand(mSelect, oCnx)
                        nIdAssent = oCmd.ExecuteScalar
                        objcntn.RenumerarLiniesDetall(LaActual, nIdAssent, oCnx)
                        ' Cleared after the merge so that the next selected row starts with it
                        ' disarmed.
                        bExecutar = False
                    End If
                End If

            Next
            ' Closed and disposed after the last row. The grid is then reloaded once so that it
            ' shows the merged lines.
            oCnx.Close()
            oCnx.Dispose()
            Me.Cursor = Cursors.Default
            zOmplirGrid("")
        Catch ex As Exception
            ' The message carries the form name, the name of the current method taken through
            ' reflection, fCR(2) and the exception text.
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message,
                   MsgBoxStyle.Exclamation)
        Finally
            ' Dispose runs again here; that is allowed on an already disposed connection, and it
            ' covers the early Exit Sub paths and exceptions. The cursor reset also undoes the
            ' wait cursor left on when a prompt ended the method.
            If oCnx IsNot Nothing Then oCnx.Dispose()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
