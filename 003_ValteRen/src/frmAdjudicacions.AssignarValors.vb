#Region " Imports "

Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices

#End Region


Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form


#Region " "


    ''' <summary>
    ''' Applies the codes typed in the centre, budget and partida boxes to the AssentDet lines
    ''' behind each selected grid row. A grid row stands for one entry number, account and journal,
    ''' so it can cover several detail lines. In split mode a share moves into a new detail line,
    ''' the source line is reduced, and lines that end with equal codes are merged into one. In the
    ''' other mode the codes are written onto each line, zero-amount lines are deleted and the
    ''' header's RenumerarLiniesDetall is called. The grid is refilled at the end.
    ''' </summary>
    Private Sub btnAssignaValors_Click(sender As System.Object, e As System.EventArgs) Handles btnAssignaValors.Click
        ' Declared before the Try so the Finally block can reach it. It is still Nothing on every
        ' exit taken before the connection is created, such as an empty grid, no selection or a No
        ' answer, and the Finally test then skips the Dispose.
        Dim Con3 As OleDbConnection = Nothing
        Try

            'Comprovacions
            If xComprovacioFinalAssigna() Then

                'Si no hi ha registres al grid canvi de seccio
                If Me.dgv1.Rows.Count = 0 Then Exit Sub

                'Controls
                If Me.dgv1.SelectedRows.Count = 0 Then
                    ' The empty-grid test runs first, so an empty grid leaves without a message,
                    ' while a grid with rows but no selection shows this one.
                    MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies", False))
                    ' Leaving here still runs the Finally block, which puts the cursor back to
                    ' Default. No database work has started yet.
                    Exit Sub
                End If

                'Iniciem linies processades
                Dim frmPro As New clsGwPartides
                ' Declared outside the row loop, so a partida id found for one selected row
                ' carries over to the next unless it is looked up again. While the partida box
                ' stays empty it keeps "0", and that "0" is what the split INSERT writes into
                ' PrePParId.
                Dim strPartida As String = "0"
                ' Holds the source line's own PrePParId as text. Split mode turns both null and 0
                ' into "", while the direct branch turns only null into "" and keeps a 0 as "0".
                Dim strPartidaLiniaDetall As String = "0"
                ' Id of the budget typed in the box, as text. It keeps "0" while the box is empty,
                ' and it becomes Nothing when a typed code matches no Pressupost row. VB compares
                ' Nothing equal to "", and several tests below rely on that.
                Dim strPresupost As String = "0"
                ' The source line's own PreId as text. In the checks that follow, "" stands for a
                ' line without a budget.
                Dim strPresupostLiniaDetall As String = "0"
                ' The source line's cost centre. Null and empty are both stored as "", so later
                ' tests need only one comparison.
                Dim strCentre As String = ""
                'Cursor a en espera
                Dim sMsg As String = "Segur que voleu actualitzar les # línies seleccionades ?{ES}Seguro que desea actualizar las # lineas seleccionadas ?"
                ' The # placeholder is replaced in the text Trad returns. For example, 3 selected
                ' rows give "... les 3 línies ...".
                sMsg = Replace(Trad(sMsg, "", False), "#", CStr(Me.dgv1.SelectedRows.Count))
                ' The number in the question counts selected grid rows, not the detail lines
                ' behind them, and one row may stand for several lines.
                Me.Cursor = Cursors.Default
                ' DefaultButton2 makes No the default, so Enter does not confirm. On No the sub
                ' exits before WaitCursor is set.
                If MsgBox(sMsg, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                ' Stays in place for the whole loop over selected rows. Both the normal end and
                ' the Finally block set it back to Default.
                Me.Cursor = Cursors.WaitCursor

                ''''''''''''''''''''''''''''''''''''
                '   AQUÍ FEM LES COMPROVACIONS     '
                ''''''''''''''''''''''''''''''''''''

                'Bucle del grid per linia sel·leccionada per fer canvis a la taula AsientosRC 
                '********************************************************************************************

                '*****************************Conectem amb la BBDD*************************************
                Con3 = New OleDbConnection(LaActual.CadenaConnexió)
                ' One connection serves every query and statement for all selected rows.
                Con3.Open()
                '*****************************Conectem amb la BBDD*************************************

                '***********************Declarem variables********************************************
                Dim OmplirLinies As Boolean = False
                ' Declared once for all rows. It takes the grid's Expr2 value only when that cell
                ' is not null, so a row with a null Expr2 starts from whatever the previous row
                ' left in it.
                Dim valor As String
                ' Receives both the row counts returned by ExecuteNonQuery and the COUNT(*)
                ' results of the merge step. Only the COUNT results are tested, and they decide
                ' whether a group is merged.
                Dim resultat As Long
                ' A new OleDbCommand is built on Con3 for every statement and stored here,
                ' replacing the previous one. Each command is created right before it runs.
                Dim Comanda As OleDbCommand
                ' The INSERT text for the new share. It is built in the split branches but runs
                ' only when OmplirLinies ends True, together with the UPDATE held in Consulta.
                Dim PrevoIns As String
                ' Id of the unbudgeted line that gives up the share in split mode. It is chosen
                ' for each source candidate and then used by the margin query and by the UPDATE
                ' that reduces the line.
                Dim DetallId As Long
                ' The share to move. In percentage mode it is the group total times the
                ' percentage, and in amount mode it is the box value. The direct branch uses it
                ' only for the margin test and writes no share.
                Dim ImportDeduible As Double
                ' Total amount of a duplicate group in the merge step. It is assigned only when
                ' the SUM is not null.
                Dim ImporteSuma As Double
                ' Free amount used by the margin check of the direct branch. It is built from two
                ' SUM queries and set back to 0 after each line.
                Dim ImporteLinea As Double
                ' Partida code of the current line in the direct branch. It is looked up from the
                ' line's PrePParId and then checked against a budget.
                Dim PartidaLinia As String
                '***********************Declarem variables********************************************

                For Each row As DataGridViewRow In Me.dgv1.SelectedRows

                    '********************************************************************************************
                    'Fem un bucle per linia del grid
                    '********************************************************************************************
                    'Fem una primera recerca al principi per saber quantes linies tenen aquella combinació comptecontrol
                    '********************************************************************************************

                    OmplirLinies = False

                    ' Only lines whose account starts with 6, 20, 21, 22 or 23, or is exactly
                    ' 5240000, are handled. The same filter is repeated in the reload and COUNT
                    ' queries below and must be kept in step. DadesCompte adds, for each header
                    ' and control, the description and NIF of the first 40 or 41 account that
                    ' shares that AsdControl. Lines with an empty control get nulls there.
                    Dim Consulta As String = " SELECT ad.*, p.ParCodi
            FROM
                (
                   (
                        (
                            AssentDet AS ad
                            LEFT JOIN AssentCap AS ac ON ad.AsdIdCap = ac.AscIdCap
                        )
                        LEFT JOIN Partides p ON ad.PrePParId = p.ParId
                        )
                                    LEFT JOIN
                                    (
                                        SELECT
                                            ad1.AsdIdCap,
                                            ad1.AsdControl,
                                            (
                                                SELECT TOP 1 co.ComDescripció
                                                FROM
                                                    AssentDet AS ad2
                                                    LEFT JOIN Comptes AS co ON co.ComCodi = ad2.AsdCompte
                                                WHERE
                                                    ad1.AsdIdCap = ad2.AsdIdCap
                                                    AND ad1.AsdControl = ad2.AsdControl
                                                    AND (LEFT(ad2.AsdCompte, 2) = '40' OR LEFT(ad2.AsdCompte, 2) = '41')
                                            ) AS ComDescripció,
                                            (
                                                SELECT TOP 1 co.ComNif
                                                FROM
                                                    AssentDet AS ad3
                                                    LEFT JOIN Comptes AS co ON co.ComCodi = ad3.AsdCompte
                                                WHERE
                                                    ad1.AsdIdCap = ad3.AsdIdCap
                                                    AND ad1.AsdControl = ad3.AsdControl
                                                    AND (LEFT(ad3.AsdCompte, 2) = '40' OR LEFT(ad3.AsdCompte, 2) = '41')
                                            ) AS ComNif
                                        FROM
                                            AssentDet AS ad1
                                        WHERE
                                            ad1.AsdControl IS NOT NULL
                                            AND ad1.AsdControl <> ''
                                        GROUP BY
                                            ad1.AsdIdCap,
                                            ad1.AsdControl
                                    ) AS DadesCompte ON DadesCompte.AsdIdCap = ad.AsdIdCap AND DadesCompte.AsdControl = ad.AsdControl
                                )
                        
                
            WHERE
                (
                    ((Left(ad.AsdCompte, 1))='6')
                    Or ((Left(ad.AsdCompte, 2))='20')
                    Or ((Left(ad.AsdCompte, 2))='21')
                    Or ((Left(ad.AsdCompte, 2))='22')
                    Or ((Left(ad.AsdCompte, 2))='23')
                    OR (ad.AsdCompte ='5240000')
                )"

                    ' AscNúmero goes in unquoted, so it must be numeric; the account and journal
                    ' go through aSqlString. These three values identify the group of lines a grid
                    ' row stands for.
                    Consulta += " AND ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)


                    ' Kept for the zero-amount DELETE at the end of the Else branch, after
                    ' Consulta has been reused.
                    Dim AsientoId As Long = row.Cells("AscNúmero").Value
                    ' Used only by the zero-amount DELETE of the direct branch. The other queries
                    ' read the account straight from the grid cell.
                    Dim AsientoCompte As String = row.Cells("AsdCompte").Value
                    ' The journal of the reload query, the COUNT queries of the merge step and the
                    ' zero-amount DELETE. The SUM, survivor and DELETE queries of the merge step
                    ' take LaActual.DiariActiuId instead.
                    Dim AsientoDiari As String = row.Cells("AscDiari").Value

                    ' Expr2 is read by column name, so the grid must expose a column with that
                    ' name. A null cell leaves valor unchanged.
                    If Not IsDBNull(row.Cells("Expr2").Value) Then
                        ' With Expr2 present, valor starts from the grid's value for this row
                        ' before any percentage is added to it.
                        valor = row.Cells("Expr2").Value
                    End If

                    ''''''''''''''''''''''''''''''''''''
                    '   AQUÍ FEM LES COMPROVACIONS     '
                    ''''''''''''''''''''''''''''''''''''

                    If (CDbl(Me.txtAssignaPercentatgePressupost.Text) <> 100) And Me.txtAssignaPressupost.Text <> "" Or rbImport.Checked = True Then


                        'Mirem quantes linies tenen aquesta combinació diari/número/compte i marquem found 
                        Dim Adaptador As New OleDbDataAdapter(Consulta, Con3)
                        ' Taula holds every line of this entry, account and journal that passes
                        ' the account filter, in the order returned.
                        Dim Taula As New DataTable
                        ' This branch runs when the percentage box is not 100 and the budget box
                        ' has text, or whenever rbImport is checked, because VB gives And higher
                        ' precedence than Or. For example, 100 with a budget in rbPerc mode goes
                        ' to the Else branch, and 100 with rbImport comes here. VB's And and Or do
                        ' not short-circuit, so CDbl converts the box in every mode, and
                        ' non-numeric text throws to the outer Catch before the check below can
                        ' report it.
                        Adaptador.Fill(Taula)

                        'Asignem primary key
                        Dim PKTaula(0) As DataColumn
                        ' The primary key is set on pbTable, not on Taula, and is keyed by
                        ' AsdIdDet. Taula is read by position in the loop below.
                        PKTaula(0) = pbTable.Columns("AsdIdDet")
                        pbTable.PrimaryKey = PKTaula

                        'Declaració de  les variables 

                        Dim PrevoIdPartida As String = ""
                        ' Declared inside the row loop with an initial "", so it starts empty for
                        ' each selected row. It then carries over from one source candidate to the
                        ' next within the row, and each lookup replaces it with the first matching
                        ' PreCenCodi or Nothing.
                        Dim PrevoIdCentre As String = ""

                        Try
                            ' Writes the parsed value back, normalising the text; for example, "
                            ' 25" becomes "25". Exit For here leaves the loop over selected rows,
                            ' so no later row is processed, and the connection is still closed
                            ' below.
                            txtAssignaPercentatgePressupost.Text = CDbl(txtAssignaPercentatgePressupost.Text)
                        Catch ex As Exception
                            MsgBox(Trad("La caixa de percentatges no conté un valor vàlid.{ES}La caja de porcentaje no contiene un valor válido.", "", False), MsgBoxStyle.Exclamation)
                            Exit For

                        End Try

                        ' The 100 ceiling applies only in percentage mode; a fixed amount has no
                        ' upper bound here. Exit For again stops all remaining selected rows.
                        If CDbl(txtAssignaPercentatgePressupost.Text) > 100 And rbPerc.Checked = True Then
                            ' For example, 120 with rbPerc checked stops here, while 120 in amount
                            ' mode carries on as a fixed amount of 120.00.
                            MsgBox(Trad("El percentatge assignat no pot ser major a 100.{ES}El porcentaje asignado no puede ser mayor a 100.", "", False), MsgBoxStyle.Exclamation)
                            Exit For
                        End If

                        'Tractem el cas que només trobi una fila
                        For Each fila In Taula.Rows
                            ' OmplirLinies is reset for each selected grid row and becomes True
                            ' once a split has been prepared. From then on the remaining lines of
                            ' Taula are skipped, so each selected row produces at most one INSERT.
                            If OmplirLinies = False Then

                                OmplirLinies = False

                                ' The current source candidate. The lines of Taula are tried in
                                ' order until one passes the budget test and gets a split
                                ' prepared.
                                Dim IdDetall As Long = fila("AsdIdDet")

                                'Fem búsqueda de dades a la taula detall per tenir les dades

                                Consulta = "Select ad.PreId from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                ' Each field of the source line is read with its own query keyed
                                ' on AsdIdDet.
                                Comanda = New OleDbCommand(Consulta, Con3)
                                ' Receives the line's PreId, with a null stored as 0. Each field
                                ' below follows the same pattern: ExecuteScalar is tested for
                                ' DBNull and then called again for the value, which runs the query
                                ' a second time.
                                Dim PrevoIsNothing As Integer
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    PrevoIsNothing = Comanda.ExecuteScalar
                                Else
                                    PrevoIsNothing = 0
                                End If
                                ' Only a line with no budget (PreId null or 0) is used as the
                                ' source of a split. A line that already carries a budget is left
                                ' as it is and also skips the duplicate merge below.
                                If IsNothing(PrevoIsNothing) = True Or PrevoIsNothing = 0 Then

                                    ' These hold a copy of the source line's fields, each read by
                                    ' its own query. Most are written unchanged into the new
                                    ' share's INSERT.
                                    Dim AsientoCompteDet As String
                                    Dim AsientoIdCap As Integer
                                    Dim CentreControl As String
                                    Dim AsientoDH As String
                                    Dim AsientoRenglon As Integer
                                    Dim AsientoConcepto As String
                                    Dim AsientoComptecontrol As String
                                    Dim AsientoImporte As Double
                                    Dim AsientoImporteDivisa As Double
                                    Dim AsientoAuxiliar As Integer
                                    Dim AsientoTipo As String
                                    Dim AsientoVerificado As String
                                    Dim AsientoPartida As Integer
                                    Dim AsientoMoneda As String
                                    Dim PartidaControl As String

                                    ' The source line's account. A null account becomes "".
                                    Consulta = "Select ad.AsdCompte from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoCompteDet = Comanda.ExecuteScalar
                                    Else
                                        AsientoCompteDet = ""
                                    End If

                                    Consulta = "Select ad.AsdIdCap from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    ' AsdIdCap is read without a DBNull check. A null would throw
                                    ' to the outer Catch and end the whole click.
                                    AsientoIdCap = Comanda.ExecuteScalar

                                    ' The source line's cost centre. The branches that leave the
                                    ' centre box empty write it as the centre of the new share.
                                    Consulta = "Select ad.AsdCentreCost from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        CentreControl = Comanda.ExecuteScalar
                                    Else
                                        CentreControl = ""
                                    End If

                                    ' AsdDH is copied unchanged to the new share, with a null
                                    ' stored as "".
                                    Consulta = "Select ad.AsdDH from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoDH = Comanda.ExecuteScalar
                                    Else
                                        AsientoDH = ""
                                    End If

                                    'Calculem che hi ha com a maxim a la taula AsientosRC
                                    Consulta = "Select MAX(ad.AsdLínia) from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoRenglon = Comanda.ExecuteScalar
                                    Else
                                        AsientoRenglon = 0
                                    End If
                                    ' A later selected row of the same entry reads MAX again after
                                    ' this row's INSERT has run, so it gets the next number.
                                    AsientoRenglon = AsientoRenglon + 1

                                    ' The description is copied to the new share, with a null
                                    ' stored as "".
                                    Consulta = "Select ad.AsdDescripció from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoConcepto = Comanda.ExecuteScalar
                                    Else
                                        AsientoConcepto = ""
                                    End If

                                    ' AsdControl is copied to the new share. Since the share also
                                    ' keeps the same AsdIdCap, the DadesCompte join in the reload
                                    ' query matches it to the same account data as the source.
                                    Consulta = "Select ad.AsdControl from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoComptecontrol = Comanda.ExecuteScalar
                                    Else
                                        AsientoComptecontrol = ""
                                    End If

                                    Consulta = "Select ad.AsdImport from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoImporte = Comanda.ExecuteScalar
                                    Else
                                        AsientoImporte = 0
                                    End If

                                    ' The currency amount is copied as it stands. Only AsdImport
                                    ' is divided between the share and the reduced line.
                                    Consulta = "Select ad.AsdImportDivisa from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoImporteDivisa = Comanda.ExecuteScalar
                                    Else
                                        AsientoImporteDivisa = 0
                                    End If

                                    ' AsdAuxiliar goes into the INSERT as a bare number, so a null
                                    ' on the source is stored as 0 in the new share.
                                    Consulta = "Select ad.AsdAuxiliar from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoAuxiliar = Comanda.ExecuteScalar
                                    Else
                                        AsientoAuxiliar = 0
                                    End If

                                    ' AsdTipus passes through aSqlString like the other text
                                    ' fields, with a null stored as "".
                                    Consulta = "Select ad.AsdTipus from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoTipo = Comanda.ExecuteScalar
                                    Else
                                        AsientoTipo = ""
                                    End If

                                    ' AsdVerificat goes into the INSERT without aSqlString, so its
                                    ' text is placed in the SQL exactly as read.
                                    Consulta = "Select ad.AsdVerificat from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoVerificado = Comanda.ExecuteScalar
                                    Else
                                        AsientoVerificado = ""
                                    End If

                                    ' The source line's partida id. Only the budget-only branch
                                    ' copies it to the new share; the other INSERTs write
                                    ' strPartida.
                                    Consulta = "Select ad.PrePParId from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoPartida = Comanda.ExecuteScalar
                                    Else
                                        AsientoPartida = 0
                                    End If

                                    ' AsdIdDivisa is kept as text and passes through aSqlString in
                                    ' the INSERT.
                                    Consulta = "Select ad.AsdIdDivisa from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        AsientoMoneda = Comanda.ExecuteScalar
                                    Else
                                        AsientoMoneda = ""
                                    End If


                                    ' With the partida box empty, strPartida is not looked up and
                                    ' keeps what it held, which is "0" at first.
                                    If Me.txtAssignaPartida.Text <> "" Then
                                        ' The box text goes through LIKE. ExecuteScalar keeps the
                                        ' first matching ParId, and when no code matches,
                                        ' strPartida is Nothing.
                                        Consulta = "Select ParId from Partides where ParCodi Like " & aSqlString(txtAssignaPartida.Text, False)
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        strPartida = Comanda.ExecuteScalar
                                    End If


                                    ' Same rule for the budget box: when it is empty, strPresupost
                                    ' keeps its earlier value.
                                    If Me.txtAssignaPressupost.Text <> "" Then
                                        Consulta = "Select PreId from Pressupost where PreCodi Like " & aSqlString(txtAssignaPressupost.Text, False)
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' Same for the budget: the first PreId whose PreCodi
                                        ' matches the box, or Nothing.
                                        strPresupost = Comanda.ExecuteScalar

                                    End If

                                    'Buscamos la partida y presupuesto relacionado en la linia de detall
                                    Consulta = "Select ad.PreId from AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                    ' PreId is read again, this time as an Object, so that 0 and
                                    ' null can be told apart before any conversion.
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    Dim OBJvar As Object
                                    OBJvar = Comanda.ExecuteScalar
                                    ' Null and 0 both become "", so the tests below only need to
                                    ' check for an empty string.
                                    If Not IsDBNull(OBJvar) Then
                                        If OBJvar <> 0 Then
                                            strPresupostLiniaDetall = OBJvar
                                        Else
                                            strPresupostLiniaDetall = ""
                                        End If
                                    Else
                                        strPresupostLiniaDetall = ""
                                    End If

                                    ' The partida id is read without the header join, since
                                    ' AsdIdDet alone identifies the line. Null and 0 again both
                                    ' become "".
                                    Consulta = "Select ad.PrePParId from AssentDet ad  Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    OBJvar = Comanda.ExecuteScalar
                                    If Not IsDBNull(OBJvar) Then
                                        If OBJvar <> 0 Then
                                            strPartidaLiniaDetall = OBJvar
                                        Else
                                            strPartidaLiniaDetall = ""
                                        End If
                                    Else
                                        strPartidaLiniaDetall = ""
                                    End If
                                    ' A partida id of "" or "0" means the line has no partida, so
                                    ' no code is looked up.
                                    If strPartidaLiniaDetall <> "" And strPartidaLiniaDetall <> "0" Then
                                        ' PartidaControl is the partida code of the source line.
                                        ' The centre-only and budget-only branches check it
                                        ' against a budget.
                                        Consulta = "Select ParCodi from Partides Where ParId = " & strPartidaLiniaDetall
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' When the id matches no Partides row, ExecuteScalar
                                        ' returns Nothing, and PartidaControl then compares equal
                                        ' to "" in the tests below.
                                        PartidaControl = Comanda.ExecuteScalar
                                    Else
                                        PartidaControl = ""
                                    End If

                                    ' strCentre is filled with the source centre as text. The
                                    ' branches with an empty centre box check it against the typed
                                    ' budget.
                                    Consulta = "Select ad.AsdCentreCost from AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    OBJvar = Comanda.ExecuteScalar
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(OBJvar) Then
                                        ' An empty cost centre is handled the same as a null one.
                                        If OBJvar <> "" Then
                                            strCentre = OBJvar
                                        Else
                                            strCentre = ""
                                        End If
                                    Else
                                        strCentre = ""
                                    End If


                                    '************************************************************************************
                                    'Aquí fem totes les comprovacions amb els codis
                                    '************************************************************************************

                                    If IsNothing(PrevoIdCentre) And IsNothing(strPresupost) And IsNothing(strPartida) Then
                                        MsgBox(Trad("Hem d'assignar valors de Centre de Pressupost i de Partida per assignar un percentatge diferent a 100.{ES}Se deben asignar valores de Centro, de Presupuesto y de Partida para asignar un porcentaje diferente a 100.", "", False), MsgBoxStyle.Exclamation)
                                        Exit For
                                    End If

                                    ' Everything from here to the INSERT and UPDATE runs inside
                                    ' this Try. The two statements run one after the other with no
                                    ' transaction, so an exception between them leaves the
                                    ' inserted share while the source line stays unchanged.
                                    Try

                                        'Primerer comprovem si ja existeix combinació CCC per crear, assignar percentatge, i canviar import
                                        Consulta = "SELECT * FROM AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                        Comanda = New OleDbCommand(Consulta, Con3)

                                        ' Starts True and turns False only when the margin check
                                        ' below fails.
                                        Dim found As Boolean = True
                                        ' The remainder that DetallId keeps once the share is
                                        ' taken out.
                                        Dim ImportLiniaDetall As Double = 0

                                        'Update assignant percentatge i import per linies de detall existents i que compleixin amb els requisits per fer-ho

                                        If Me.txtAssignaPressupost.Text <> "" Then
                                            ' The percentage base is the total of every line of
                                            ' this entry, account and journal, budgeted or not.
                                            ' Both branches run the same query.
                                            Dim ImportTotalLiniaPressupost As Double = 0
                                            If Not IsNothing(CentreControl) Then
                                                Consulta = "SELECT SUM(ad.AsdImport) FROM AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                ImportTotalLiniaPressupost = Comanda.ExecuteScalar
                                            Else
                                                Consulta = "SELECT SUM(ad.AsdImport) FROM AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                ImportTotalLiniaPressupost = Comanda.ExecuteScalar
                                            End If

                                            Dim CentreSensePressupost As String
                                            ' MAX picks one cost centre among the lines still
                                            ' without a budget (PreId 0 or no matching Pressupost
                                            ' row), so the split draws from a single centre. With
                                            ' no such line the centre is "".
                                            Consulta = "SELECT MAX(ad2.AsdCentreCost) FROM ((AssentDet ad2 LEFT JOIN AssentCap ac2 ON ad2.AsdIdCap = ac2.AscIdCap) LEFT JOIN Pressupost pr2 ON pr2.PreId = ad2.PreId) WHERE ac2.AscNúmero = " & row.Cells("AscNúmero").Value & " " &
                                            "AND ad2.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " " &
                                            "AND ac2.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) & " " &
                                            "AND (pr2.PreId = 0 OR pr2.PreId IS NULL)"

                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            If Not IsDBNull(Comanda.ExecuteScalar) Then
                                                CentreSensePressupost = Comanda.ExecuteScalar
                                            Else
                                                CentreSensePressupost = ""
                                            End If
                                            ' DetallId is the line that gets reduced. If several
                                            ' unbudgeted lines share the centre, ExecuteScalar
                                            ' keeps the first.
                                            Consulta = "SELECT ad.AsdIdDet FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                            " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) &
                                            " AND (pr.PreId = 0 OR pr.PreId IS NULL)" &
                                            " AND ad.AsdCentreCost = " & aSqlString(CentreSensePressupost, False)
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            If Not IsDBNull(Comanda.ExecuteScalar) Then
                                                DetallId = Comanda.ExecuteScalar
                                            Else
                                                DetallId = ""
                                            End If

                                            ' The margin is the amount of DetallId, the only
                                            ' line that is reduced.
                                            Consulta = "SELECT SUM(ad.AsdImport) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                            " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) &
                                            " AND (pr.PreId = 0 OR pr.PreId IS NULL)" &
                                            " AND ad.AsdCentreCost = " & aSqlString(CentreSensePressupost, False) & " AND ad.AsdIdDet = " & DetallId
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            If Not IsDBNull(Comanda.ExecuteScalar) Then
                                                ImportLiniaDetall = Comanda.ExecuteScalar
                                            Else
                                                ImportLiniaDetall = 0
                                            End If

                                            ' In percentage mode the share is total × percentage,
                                            ' rounded to cents. For example, 30 on a total of
                                            ' 2,000.00 gives 600.00, and a margin of 1,500.00
                                            ' leaves 900.00. Otherwise the box holds a fixed
                                            ' amount that is deducted from the margin as it
                                            ' stands.
                                            If Me.lblPercOImport.Text = "%" Then
                                                ' The conversion to Decimal follows the current
                                                ' culture, like the CDbl conversions of the same box
                                                ' above.
                                                Dim PercValor As Decimal = Me.txtAssignaPercentatgePressupost.Text
                                                PercValor = PercValor / 100
                                                ' Math.Round without a mode rounds exact halves to
                                                ' the even cent. For example, a share of 0.125
                                                ' becomes 0.12, not 0.13.
                                                ImportDeduible = Math.Round(ImportTotalLiniaPressupost * PercValor, 2)
                                                ImportLiniaDetall = Math.Round(ImportLiniaDetall - ImportDeduible, 2)
                                                valor += PercValor * 100
                                            Else
                                                ' In amount mode the box value is rounded to cents
                                                ' before it is deducted. For example, 250.456
                                                ' becomes 250.46, and a margin of 300.00 then leaves
                                                ' 49.54.
                                                ImportDeduible = Math.Round(CDbl(Me.txtAssignaPercentatgePressupost.Text), 2)
                                                ImportLiniaDetall = Math.Round(ImportLiniaDetall - ImportDeduible, 2)
                                            End If

                                            ' A negative remainder means the margin cannot cover
                                            ' the share. Exit For leaves only this row's line
                                            ' loop, merge step included, and the next selected row
                                            ' is still processed. A remainder of exactly 0.00 is
                                            ' accepted, and in this branch the source line then
                                            ' stays with 0.00.
                                            If ImportLiniaDetall < 0 Then
                                                MsgBox(Trad("No es compta amb el marge disponible per imputar." & vbNewLine &
                                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                                "Data: " & row.Cells("AscData").Value & vbNewLine &
                                                                "Compte: " & fila("AsdCompte") & "{ES}No se cuenta con el margen disponible para imputar." & vbNewLine &
                                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                                "Fecha: " & row.Cells("AscData").Value & vbNewLine &
                                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                found = False
                                                OmplirLinies = False
                                                Exit For
                                            End If

                                        End If
                                        ' Starts False for each source candidate. It is set only
                                        ' by the PreBaixa lookups below.
                                        Dim MyPres2isNothing As Boolean = False

                                        ' PreBaixa is read as a Boolean, and True blocks the split
                                        ' for this line. Both the typed budget and the line's own
                                        ' budget are looked up.
                                        If Not strPresupost = "" Then
                                            ' strPresupost is "0" while the budget box is empty
                                            ' and Nothing when its code matched nothing. Nothing
                                            ' equals "" in VB, so the lookup is skipped in that
                                            ' case, while "0" runs it for PreId 0. An id with no
                                            ' Pressupost row makes ExecuteScalar return Nothing,
                                            ' which becomes False, so the line passes.
                                            Consulta = "SELECT PreBaixa FROM Pressupost WHERE PreId = " & strPresupost
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            MyPres2isNothing = Comanda.ExecuteScalar
                                        End If
                                        If Not strPresupostLiniaDetall = "" Then
                                            Consulta = "SELECT PreBaixa FROM Pressupost WHERE PreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            ' When both lookups run, this second one sets the
                                            ' final value, so the line's own budget decides.
                                            MyPres2isNothing = Comanda.ExecuteScalar
                                        End If
                                        If MyPres2isNothing = True Then
                                            ' The message names the entry number, date and account
                                            ' so the user can find the line. The date comes from
                                            ' the grid's AscData column.
                                            MsgBox(Trad("El pressupost està donat de baixa." & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Data: " & row.Cells("AscData").Value & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & "{ES}El presupuesto está dado de baja." & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Fecha: " & row.Cells("AscData").Value & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            MyPres2isNothing = True
                                            OmplirLinies = False
                                        End If


                                        ' A share is prepared only when the margin check passed
                                        ' and no withdrawn budget was found. Which branch runs
                                        ' depends on which of the three boxes hold text.
                                        If found And Not MyPres2isNothing Then

                                            ' With all three boxes filled, the partida and the
                                            ' centre must both be registered for the typed budget,
                                            ' in PressupostPartides and PressupostCentres. The new
                                            ' share takes the typed centre, partida and budget.
                                            If Not Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Not Me.txtAssignaPartida.Text = "" Then

                                                ' PrevoIdPartida gets the first ParCodi that is like
                                                ' the typed text and registered for the typed
                                                ' budget, or Nothing when there is none.
                                                Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And pp.PrePPreId = " & strPresupost
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                PrevoIdPartida = Comanda.ExecuteScalar
                                                ' The centre lookup works the same way: the first
                                                ' PreCenCodi like the typed text that belongs to the
                                                ' typed budget, or Nothing.
                                                Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(Me.txtAssignaCentre.Text, False) & " And PreCenPreId = " & strPresupost
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                PrevoIdCentre = Comanda.ExecuteScalar

                                                ' The partida is tested first, so an unknown partida
                                                ' is reported even when the centre is also unknown.
                                                If Not IsNothing(PrevoIdPartida) Then
                                                    If Not IsNothing(PrevoIdCentre) Then
                                                        ' The new line copies header, account, D/H,
                                                        ' description, control, currency, currency amount,
                                                        ' auxiliary, type and verified flag from the source
                                                        ' line. Only the line number, centre, amount,
                                                        ' partida and budget come from this step.
                                                        PrevoIns = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat, PrePParId, PreId) VALUES(" & AsientoIdCap & ", " & AsientoRenglon & ", " & aSqlString(AsientoCompteDet, False) & ", " & aSqlString(PrevoIdCentre, False) & ", " & aSqlString(AsientoDH, False) & ", " & aSqlString(AsientoConcepto, False) & ", " & aSqlString(AsientoComptecontrol, False) & ", " & aSqlPunt(ImportDeduible) & ", " & aSqlString(AsientoMoneda, False) & ", " & aSqlPunt(AsientoImporteDivisa) & ", " & AsientoAuxiliar & ", " & aSqlString(AsientoTipo, False) & ", " & AsientoVerificado & ", " & strPartida & ", " & strPresupost & ")"
                                                        ' Reduces DetallId, the unbudgeted line chosen
                                                        ' above, to the remainder.
                                                        Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdImport = " & aSqlPunt(ImportLiniaDetall) & " Where ad.AsdIdDet = " & DetallId

                                                        'Cas que actualitzi una linia de detall
                                                        OmplirLinies = True
                                                    Else

                                                        ' The message shows the source line's centre from
                                                        ' fila, not the typed centre that failed the check.
                                                        MsgBox(Trad("El centre de cost no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}El centro de coste no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                        OmplirLinies = False

                                                    End If

                                                Else

                                                    ' OmplirLinies is not changed on this path. It is
                                                    ' still False, since this code runs only while it is
                                                    ' False, so the next line of Taula is tried.
                                                    MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                End If

                                            ElseIf Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Not Me.txtAssignaPartida.Text = "" Then

                                                'Comprobamos try que si existe la combinacion del centre y la partida en el presupuesto, si existe adjudicamos valores. Si no, avisamos y no.
                                                Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And PrePPreId = " & strPresupost
                                                ' With the centre box empty, the source line keeps
                                                ' its own centre, and both that centre and the typed
                                                ' partida must belong to the typed budget.
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                PrevoIdPartida = Comanda.ExecuteScalar

                                                If Not IsNothing(strCentre) Or strCentre = "" Then
                                                    ' The source line's own centre is the code tested
                                                    ' against the typed budget, since the centre box is
                                                    ' empty.
                                                    PrevoIdCentre = strCentre
                                                    Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupost
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    PrevoIdCentre = Comanda.ExecuteScalar
                                                    If IsNothing(PrevoIdCentre) Then
                                                        MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                        OmplirLinies = False
                                                    End If
                                                End If

                                                ' The partida found for the typed budget gates the
                                                ' INSERT. The centre test inside accepts either a
                                                ' registered centre or a source line with no centre
                                                ' at all.
                                                If Not IsNothing(PrevoIdPartida) Then
                                                    ' PrevoIdCentre is Nothing when the centre lookup
                                                    ' failed, and Nothing <> "" is False in VB. That
                                                    ' case builds no INSERT unless the source line has
                                                    ' no centre.
                                                    If PrevoIdCentre <> "" Or IsNothing(strCentre) Or strCentre = "" Then

                                                        ' CentreControl keeps the source line's centre on
                                                        ' the new share.
                                                        PrevoIns = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat, PrePParId, PreId) VALUES(" & AsientoIdCap & ", " & AsientoRenglon & ", " & aSqlString(AsientoCompteDet, False) & ", " & aSqlString(CentreControl, False) & ", " & aSqlString(AsientoDH, False) & ", " & aSqlString(AsientoConcepto, False) & ", " & aSqlString(AsientoComptecontrol, False) & ", " & aSqlPunt(ImportDeduible) & ", " & aSqlString(AsientoMoneda, False) & ", " & aSqlPunt(AsientoImporteDivisa) & ", " & AsientoAuxiliar & ", " & aSqlString(AsientoTipo, False) & ", " & AsientoVerificado & ", " & strPartida & ", " & strPresupost & ")"

                                                        ' Held in Consulta until the shared execution step,
                                                        ' where it runs after the INSERT in PrevoIns.
                                                        Consulta = "UPDATE AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap SET AsdImport = " & aSqlPunt(ImportLiniaDetall) & " WHERE ad.AsdIdDet = " & DetallId
                                                        OmplirLinies = True
                                                    End If
                                                Else
                                                    MsgBox(Trad("La partida no existeix en el pressupost " & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & " {ES}La partida no existe en el presupuesto" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                    OmplirLinies = False
                                                End If

                                            ElseIf Me.txtAssignaCentre.Text <> "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then

                                                ' Centre box only, which is reached in amount mode:
                                                ' no INSERT is built. The centre is checked against
                                                ' the line's own budget.
                                                If strPresupostLiniaDetall <> "" Then
                                                    PrevoIdCentre = Me.txtAssignaCentre.Text
                                                    Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupostLiniaDetall
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    PrevoIdCentre = Comanda.ExecuteScalar
                                                End If

                                                If strPartidaLiniaDetall <> "" AndAlso CDbl(strPartidaLiniaDetall) <> 0 Then
                                                    PrevoIdPartida = PartidaControl
                                                    Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(PrevoIdPartida, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    PrevoIdPartida = Comanda.ExecuteScalar
                                                End If

                                                If PrevoIdCentre <> "" And strPresupostLiniaDetall = "" Then
                                                    ' Runs at once rather than through the OmplirLinies
                                                    ' step. OmplirLinies stays False, so later lines of
                                                    ' Taula are still visited.
                                                    Consulta = "UPDATE AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdImport = " & aSqlPunt(ImportLiniaDetall) & " Where ad.AsdIdDet = " & DetallId
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    Comanda.ExecuteNonQuery()
                                                Else
                                                    ' Here Número is read from the first grid column by
                                                    ' position, while the other messages read the
                                                    ' AscNúmero column by name.
                                                    MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                    "Número: " & row.Cells(0).Value & vbNewLine &
                                                    "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & "{ES}El Centro no existe en el presupuesto" & vbNewLine &
                                                    "Número: " & row.Cells(0).Value & vbNewLine &
                                                    "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                    OmplirLinies = False
                                                End If

                                            ElseIf Me.txtAssignaCentre.Text <> "" And Me.txtAssignaPressupost.Text <> "" And Me.txtAssignaPartida.Text = "" Then

                                                ' Centre and budget without partida: the typed
                                                ' centre must belong to the typed budget. strPartida
                                                ' is looked up only when the partida box has text,
                                                ' so the INSERT carries the "0" it was declared
                                                ' with.
                                                PrevoIdCentre = Me.txtAssignaCentre.Text

                                                Consulta = "SELECT PreCenCodi FROM PressupostCentres pc WHERE pc.PreCenCodi LIKE " & aSqlString(PrevoIdCentre, False) & " AND PreCenPreId = " & strPresupost
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                PrevoIdCentre = Comanda.ExecuteScalar

                                                ' When a centre is not registered for the budget,
                                                ' ExecuteScalar returns Nothing. VB compares Nothing
                                                ' equal to "", so that case takes the refusal path.
                                                If PrevoIdCentre <> "" Then

                                                    ' Writes the centre code returned by the
                                                    ' PressupostCentres lookup, as stored there, not the
                                                    ' typed text, since the match uses LIKE.
                                                    PrevoIns = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat, PrePParId, PreId) VALUES(" & AsientoIdCap & ", " & AsientoRenglon & ", " & aSqlString(AsientoCompteDet, False) & ", " & aSqlString(PrevoIdCentre, False) & ", " & aSqlString(AsientoDH, False) & ", " & aSqlString(AsientoConcepto, False) & ", " & aSqlString(AsientoComptecontrol, False) & ", " & aSqlPunt(ImportDeduible) & ", " & aSqlString(AsientoMoneda, False) & ", " & aSqlPunt(AsientoImporteDivisa) & ", " & AsientoAuxiliar & ", " & aSqlString(AsientoTipo, False) & ", " & AsientoVerificado & ", " & strPartida & ", " & strPresupost & ")"

                                                    ' Reduces DetallId to the remainder. It runs after
                                                    ' the INSERT, in the shared execution step.
                                                    Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdImport = " & aSqlPunt(ImportLiniaDetall) & " Where ad.AsdIdDet = " & DetallId

                                                    'Cas que actualitzi una linia de detall
                                                    OmplirLinies = True
                                                Else
                                                    MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                    OmplirLinies = False
                                                End If

                                            ElseIf Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then


                                                ' Budget box only: the new share keeps the source
                                                ' line's centre and partida and takes the typed
                                                ' budget.
                                                If Not PartidaControl = "" Then
                                                    ' The source line's partida code is checked against
                                                    ' the line's own budget (strPresupostLiniaDetall),
                                                    ' not against the typed one.
                                                    PrevoIdPartida = PartidaControl
                                                    Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa On pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(PrevoIdPartida, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    ' When the partida is not registered, ExecuteScalar
                                                    ' returns Nothing and IsDBNull(Nothing) is False.
                                                    ' PrevoIdPartida then becomes Nothing, and the line
                                                    ' is refused at the test below.
                                                    OBJvar = Comanda.ExecuteScalar
                                                    If Not IsDBNull(OBJvar) Then

                                                        PrevoIdPartida = OBJvar

                                                    End If
                                                End If

                                                ' The source centre, when present, must be
                                                ' registered for the typed budget. When the line has
                                                ' no centre, PrevoIdCentre keeps its earlier value.
                                                If Not strCentre = "" Then
                                                    PrevoIdCentre = strCentre
                                                    Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupost
                                                    Comanda = New OleDbCommand(Consulta, Con3)
                                                    PrevoIdCentre = Comanda.ExecuteScalar
                                                End If

                                                ' Accepts a partida confirmed above or a source line
                                                ' whose partida code is "" or "0". A PartidaControl
                                                ' of Nothing, meaning its id had no Partides row,
                                                ' also counts as "".
                                                If PrevoIdPartida <> "" Or PartidaControl = "" Or PartidaControl = "0" Then
                                                    ' And binds tighter than Or, so a registered centre
                                                    ' passes, and so does a source line without a
                                                    ' centre.
                                                    If PrevoIdCentre <> "" And Not IsNothing(PrevoIdCentre) Or IsNothing(strCentre) Or strCentre = "" Then

                                                        ' AsientoPartida keeps the source line's partida on
                                                        ' the new share.
                                                        PrevoIns = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat, PrePParId, PreId) VALUES(" & AsientoIdCap & ", " & AsientoRenglon & ", " & aSqlString(AsientoCompteDet, False) & ", " & aSqlString(CentreControl, False) & ", " & aSqlString(AsientoDH, False) & ", " & aSqlString(AsientoConcepto, False) & ", " & aSqlString(AsientoComptecontrol, False) & ", " & aSqlPunt(ImportDeduible) & ", " & aSqlString(AsientoMoneda, False) & ", " & aSqlPunt(AsientoImporteDivisa) & ", " & AsientoAuxiliar & ", " & aSqlString(AsientoTipo, False) & ", " & AsientoVerificado & ", " & AsientoPartida & ", " & strPresupost & ")"

                                                        Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdImport = " & aSqlPunt(ImportLiniaDetall) & " Where ad.AsdIdDet = " & DetallId
                                                        OmplirLinies = True
                                                    Else
                                                        MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                        OmplirLinies = False
                                                    End If
                                                Else
                                                    MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                    OmplirLinies = False
                                                End If


                                            ElseIf Me.txtAssignaCentre.Text = "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then
                                                ' No box filled, so there is nothing to assign; only
                                                ' the message is shown.
                                                MsgBox(Trad("Els camps no contenen cap valor per assignar" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Compte: " & fila("AsdCompte") & "{ES}Los campos no contienen ningún valor para asignar" & vbNewLine &
                                                    "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                    "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                    "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)

                                                ' Shown once for each source candidate, since
                                                ' OmplirLinies stays False and the next line of
                                                ' Taula is then tried.
                                                OmplirLinies = False

                                            End If

                                            ' Runs only when a branch set OmplirLinies. The INSERT
                                            ' goes first, then the UPDATE held in Consulta reduces
                                            ' DetallId.
                                            If OmplirLinies Then

                                                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                                'Aquí definim les expressions per fer els inserts i els updates al detall
                                                Comanda = New OleDbCommand(PrevoIns, Con3)
                                                resultat = Comanda.ExecuteNonQuery()
                                                Comanda = New OleDbCommand(Consulta, Con3)
                                                ' Consulta is reused straight after this for the
                                                ' reload query, so the UPDATE must run before it.
                                                resultat = Comanda.ExecuteNonQuery()

                                            End If

                                        End If

                                        found = True

                                    Catch ex As Exception
                                        ' An error in one line's split is reported, and the loop
                                        ' carries on with the merge step and the next line.
                                        MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
                                    Finally
                                    End Try

                                    ' Reload every line of this entry, account and journal after
                                    ' the split, so the merge below sees the new share. SELECT *
                                    ' runs over tables that both have a PrePParId column, so the
                                    ' provider returns that column qualified as ad.PrePParId,
                                    ' which is the name read below.
                                    Consulta = "SELECT * FROM ((((AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr on pr.PreId = ad.PreId) LEFT JOIN PressupostPartides pp on pp.PrePPreId = ad.PrePParId) LEFT JOIN
                                    (
                                        SELECT
                                            ad1.AsdIdCap,
                                            ad1.AsdControl,
                                            (
                                                SELECT TOP 1 co.ComDescripció
                                                FROM
                                                    AssentDet AS ad2
                                                    LEFT JOIN Comptes AS co ON co.ComCodi = ad2.AsdCompte
                                                WHERE
                                                    ad1.AsdIdCap = ad2.AsdIdCap
                                                    AND ad1.AsdControl = ad2.AsdControl
                                                    AND (LEFT(ad2.AsdCompte, 2) = '40' OR LEFT(ad2.AsdCompte, 2) = '41')
                                            ) AS ComDescripció,
                                            (
                                                SELECT TOP 1 co.ComNif
                                                FROM
                                                    AssentDet AS ad3
                                                    LEFT JOIN Comptes AS co ON co.ComCodi = ad3.AsdCompte
                                                WHERE
                                                    ad1.AsdIdCap = ad3.AsdIdCap
                                                    AND ad1.AsdControl = ad3.AsdControl
                                                    AND (LEFT(ad3.AsdCompte, 2) = '40' OR LEFT(ad3.AsdCompte, 2) = '41')
                                            ) AS ComNif
                                        FROM
                                            AssentDet AS ad1
                                        WHERE
                                            ad1.AsdControl IS NOT NULL
                                            AND ad1.AsdControl <> ''
                                        GROUP BY
                                            ad1.AsdIdCap,
                                            ad1.AsdControl
                                    ) AS DadesCompte ON DadesCompte.AsdIdCap = ad.AsdIdCap AND DadesCompte.AsdControl = ad.AsdControl
                                ) WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value &
                                    " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                    " AND  (
                                ((Left(ad.AsdCompte, 1))='6')
                                Or ((Left(ad.AsdCompte, 2))='20')
                                Or ((Left(ad.AsdCompte, 2))='21')
                                Or ((Left(ad.AsdCompte, 2))='22')
                                Or ((Left(ad.AsdCompte, 2))='23') 
                                OR (ad.AsdCompte ='5240000')
                                 )"

                                    'Mirem quantes linies tenen aquesta combinació diari/número/compte i marquem found 
                                    Dim Adaptador2 As New OleDbDataAdapter(Consulta, Con3)
                                    ' The reload and merge run for every source candidate without
                                    ' a budget, whether or not a share was inserted, so duplicates
                                    ' that already existed are merged too.
                                    Dim Taula2 As New DataTable
                                    Adaptador2.Fill(Taula2)
                                    ' Recomputed for every reloaded row from that row's own COUNT.
                                    Dim Multilinea As Boolean = False
                                    ' Taula2 is an in-memory snapshot. Rows deleted by an earlier
                                    ' merge in this loop still come up here, but their COUNT now
                                    ' finds only the survivor, so they go straight to nomult.
                                    For Each fila2 As DataRow In Taula2.Rows

                                        ' A null partida becomes 0 in the DataTable only, so the
                                        ' <> 0 and = 0 tests below treat both alike. The database
                                        ' row is not changed.
                                        If IsDBNull(fila2("ad.PrePParId")) Then
                                            fila2("ad.PrePParId") = 0
                                        End If

                                        ' Cleared so that a row matching none of the cases below
                                        ' leaves Consulta empty and skips the COUNT.
                                        Consulta = ""
                                        resultat = 0

                                        ' Counts the lines that share this row's centre, budget
                                        ' code and partida within the same entry, account and
                                        ' journal. A row without a budget code leaves Consulta
                                        ' empty and resultat 0, so it is never merged.
                                        If Not IsDBNull(fila2("PreCodi")) AndAlso Not IsDBNull(fila2("AsdCentreCost")) AndAlso fila2("AsdCentreCost").ToString <> "" AndAlso (Not IsDBNull(fila2("ad.PrePParId")) AndAlso fila2("ad.PrePParId") <> 0) Then
                                            ' Case with a budget code, a non-empty centre and a
                                            ' partida id. The count keeps this entry, account and
                                            ' journal and repeats the account filter of the
                                            ' reload.
                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                                    " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND ad.PrePParId = " & fila2("ad.PrePParId") &
                                    " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                    " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23') 
                                                OR (ad.AsdCompte ='5240000')
                                                 )"

                                        ElseIf Not IsDBNull(fila2("PreCodi")) AndAlso Not IsDBNull(fila2("AsdCentreCost")) AndAlso fila2("AsdCentreCost").ToString <> "" AndAlso (IsDBNull(fila2("ad.PrePParId")) OrElse (fila2("ad.PrePParId") IsNot DBNull.Value AndAlso fila2("ad.PrePParId") = 0)) Then

                                            ' Case with a budget code and a centre but no partida.
                                            ' Lines with a null or 0 PrePParId count as one group.
                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                                    " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                                    " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                    " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23') 
                                                OR (ad.AsdCompte ='5240000')
                                                 )"

                                        ElseIf Not IsDBNull(fila2("PreCodi")) AndAlso Not IsDBNull(fila2("AsdCentreCost")) AndAlso fila2("AsdCentreCost").ToString <> "" AndAlso (IsDBNull(fila2("ad.PrePParId")) OrElse (TypeOf fila2("ad.PrePParId") Is Integer AndAlso CInt(fila2("ad.PrePParId")) = 0)) Then
                                            ' La consulta SQL y los parámetros para el caso cuando se cumplen estas condiciones
                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                                     " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                     " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                     " AND (pr.PreCodi IS NULL OR pr.PreCodi = '')" &
                                     " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                                     " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                     " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23') 
                                                OR (ad.AsdCompte ='5240000')
                                                 )"

                                        ElseIf Not IsDBNull(fila2("PreCodi")) AndAlso (IsDBNull(fila2("AsdCentreCost")) OrElse fila2("AsdCentreCost").ToString = "") AndAlso (Not IsDBNull(fila2("ad.PrePParId")) AndAlso fila2("ad.PrePParId") <> 0) Then

                                            ' Case with a budget code and a partida but no centre.
                                            ' A null and an empty centre count alike.
                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                                     " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                     " AND (ad.AsdCentreCost IS NULL OR ad.AsdCentreCost = '')" &
                                     " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                     " AND ad.PrePParId = " & fila2("ad.PrePParId") &
                                     " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                     " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23') 
                                                OR (ad.AsdCompte ='5240000')
                                                 )"

                                        ElseIf Not IsDBNull(fila2("PreCodi")) AndAlso (IsDBNull(fila2("AsdCentreCost")) OrElse fila2("AsdCentreCost").ToString = "") AndAlso CInt(fila2("ad.PrePParId")) = 0 Then

                                            ' Case with a budget code but neither centre nor
                                            ' partida.
                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                                     " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                     " AND (ad.AsdCentreCost IS NULL OR ad.AsdCentreCost = '')" &
                                     " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                     " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                                     " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                                     " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23') 
                                                OR (ad.AsdCompte ='5240000')
                                                 )"

                                        ElseIf IsDBNull(fila2("PreCodi")) AndAlso IsDBNull(fila2("AsdCentreCost")) AndAlso fila2("AsdCentreCost").ToString = "" AndAlso (TypeOf fila2("ad.PrePParId") Is Integer AndAlso IsDBNull(fila2("ad.PrePParId")) AndAlso CInt(fila2("ad.PrePParId")) = 0) Then


                                            Consulta = "SELECT COUNT(*) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) " &
                " WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                " AND (ad.AsdCentreCost IS NULL OR ad.AsdCentreCost = '')" &
                " AND (pr.PreCodi IS NULL OR pr.PreCodi = '')" &
                " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) &
                " AND  (
                                                ((Left(ad.AsdCompte, 1))='6')
                                                Or ((Left(ad.AsdCompte, 2))='20')
                                                Or ((Left(ad.AsdCompte, 2))='21')
                                                Or ((Left(ad.AsdCompte, 2))='22')
                                                Or ((Left(ad.AsdCompte, 2))='23')
                                                OR (ad.AsdCompte ='5240000')
                                                 )"


                                        End If


                                        ' Consulta stays empty when no case above matched.
                                        If Consulta <> "" Then

                                            ' The COUNT(*) result is stored in resultat, which the
                                            ' test below compares with 1.
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            resultat = Comanda.ExecuteScalar
                                        End If
                                        ' Only a count above 1 is a duplicate group; a count of 0
                                        ' or 1 skips to nomult.
                                        If resultat > 1 Then
                                            Multilinea = True
                                        Else
                                            Multilinea = False
                                        End If

                                        If Multilinea = False Then
                                            ' The GoTo skips the sum, delete and update for this
                                            ' reloaded row and goes on to its Next.
                                            GoTo nomult
                                        End If


                                        ' The group total is read before the DELETE below, because
                                        ' afterwards only the survivor's own amount would remain.
                                        ' Example: three lines of 100.00, 50.00 and 50.00 with the
                                        ' same centre, budget and partida end as one line of
                                        ' 200.00.
                                        If fila2("ad.PrePParId") <> 0 Then
                                            ' The group sum is limited by entry, account, centre,
                                            ' budget code and partida. The journal condition is
                                            ' appended right after. The account-prefix filter is
                                            ' not repeated, since one account is already fixed.
                                            Consulta = "SELECT SUM(AsdImport) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId)  WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND ad.PrePParId = " & fila2("ad.PrePParId")
                                        ElseIf fila2("ad.PrePParId") = 0 Then
                                            ' Partida 0 and null form one group here, as in the
                                            ' COUNT case.
                                            Consulta = "SELECT SUM(AsdImport) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId)  WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)"
                                        End If

                                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                        Consulta = Consulta & " AND AscDiari = '" & LaActual.DiariActiuId & "'"

                                        ' ImporteSuma receives the group total. In the example
                                        ' above it is 200.00.
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        OBJvar = Comanda.ExecuteScalar
                                        If Not IsDBNull(OBJvar) Then
                                            ImporteSuma = OBJvar
                                        End If

                                        If fila2("ad.PrePParId") <> 0 Then
                                            ' The survivor is taken from the same group that was
                                            ' counted and summed.
                                            Consulta = "SELECT TOP 1 ad.AsdIdDet FROM ((AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr on pr.PreId = ad.PreId)  WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND ad.PrePParId = " & fila2("ad.PrePParId") &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False)
                                        ElseIf fila2("ad.PrePParId") = 0 Then
                                            Consulta = "SELECT TOP 1 ad.AsdIdDet FROM ((AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr on pr.PreId = ad.PreId)  WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                    " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                                    " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False)

                                        End If

                                        ' Same journal limit as the sum, so the survivor is taken
                                        ' from the lines that were summed.
                                        Consulta = Consulta & " AND AscDiari = '" & LaActual.DiariActiuId & "'"

                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' A Nothing result from ExecuteScalar is stored as 0.
                                        Dim liniaprincipal As Integer
                                        ' liniaprincipal is the line that survives the merge. TOP
                                        ' 1 without ORDER BY takes whichever matching line the
                                        ' database returns first.
                                        liniaprincipal = Comanda.ExecuteScalar

                                        If fila2("ad.PrePParId") <> 0 Then
                                            ' Deletes the other members of the group and spares
                                            ' liniaprincipal.
                                            Consulta = "DELETE ad.* FROM ((AssentDet ad LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap) WHERE pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                            " AND ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                            " AND ad.PrePParId = " & fila2("ad.PrePParId") &
                                            " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                            " AND ad.AsdIdDet <> " & liniaprincipal & " AND ac.AscDiari = ?"
                                        ElseIf fila2("ad.PrePParId") = 0 Then
                                            ' When no survivor was found, no DELETE is built for
                                            ' this group.
                                            If liniaprincipal <> 0 Then
                                                Consulta = "DELETE ad.* FROM ((AssentDet ad LEFT JOIN Pressupost pr ON ad.PreId = pr.PreId) LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap) WHERE pr.PreCodi = " & aSqlString(fila2("PreCodi"), False) &
                                                " AND ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                                " AND (ad.PrePParId IS NULL OR ad.PrePParId = 0)" &
                                                " AND ad.AsdCentreCost = " & aSqlString(fila2("AsdCentreCost"), False) &
                                                " AND ad.AsdIdDet <> " & liniaprincipal & " AND ac.AscDiari = ?"
                                            End If
                                        End If
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' OleDb fills placeholders by position, so the parameter
                                        ' name is only a label, and the journal id goes into the
                                        ' single ? at the end of the DELETE.
                                        If Consulta.StartsWith("DELETE") Then Comanda.Parameters.AddWithValue("@AscDiari", LaActual.DiariActiuId)
                                        ' resultat receives the number of lines removed.
                                        resultat = Comanda.ExecuteNonQuery()
                                        ' The survivor receives the whole group amount. This runs
                                        ' after the DELETE, which excluded liniaprincipal, so the
                                        ' total read above is kept on one line.
                                        Consulta = "UPDATE AssentDet SET AsdImport = " & aSqlPunt(ImporteSuma) & " WHERE AsdIdDet = " & liniaprincipal
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        resultat = Comanda.ExecuteNonQuery()
' Target of the GoTo above. Rows that are not part of a duplicate group go from here straight to
' the next reloaded row.
nomult:

                                    Next
                                End If
                            End If
                        Next
                    Else
                        'Fem un select al Asientos per obtenir la combinació complerta compte/control diari

                        If OmplirLinies = False Then
                            OmplirLinies = False
                            Dim Taula As New DataTable
                            ' Consulta still holds the query built for this grid row above, since
                            ' nothing in this branch has changed it yet.
                            Dim adap As New OleDbDataAdapter(Consulta, Con3)
                            Taula = New DataTable
                            ' Taula holds the lines of this entry, account and journal that pass
                            ' the account filter. All of them can be updated, unlike in split
                            ' mode.
                            adap.Fill(Taula)
                            'Asignem primary key
                            Dim PKTaula(0) As DataColumn
                            ' As in split mode, the key is set on pbTable, not on Taula.
                            PKTaula(0) = pbTable.Columns("AsdIdDet")
                            pbTable.PrimaryKey = PKTaula

                            'Comencem a actualizar totes les linies de la tabla AsientosRC
                            For Each fila As DataRow In Taula.Rows

                                ' Each line of the grid row is handled in turn, and each can get
                                ' its own UPDATE.
                                Dim IdDetall As Long = fila("AsdIdDet")

                                ' Looked up again for every line although the boxes do not change.
                                ' When no code matches, strPartida or strPresupost is Nothing.
                                Consulta = "Select ParId from Partides where ParCodi Like " & aSqlString(txtAssignaPartida.Text, False)
                                Comanda = New OleDbCommand(Consulta, Con3)
                                strPartida = Comanda.ExecuteScalar

                                Consulta = "Select PreId from Pressupost where PreCodi Like " & aSqlString(txtAssignaPressupost.Text, False)
                                Comanda = New OleDbCommand(Consulta, Con3)
                                strPresupost = Comanda.ExecuteScalar

                                Consulta = "Select ad.PreId from AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                Comanda = New OleDbCommand(Consulta, Con3)
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    ' A PreId of 0 stays "0" here until the PreBaixa step turns it
                                    ' into "".
                                    strPresupostLiniaDetall = Comanda.ExecuteScalar
                                Else
                                    strPresupostLiniaDetall = ""
                                End If

                                ' A null partida id becomes "", but a 0 stays "0" here.
                                Consulta = "Select ad.PrePParId from AssentDet ad  Where ad.AsdIdDet = " & IdDetall
                                Comanda = New OleDbCommand(Consulta, Con3)
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    strPartidaLiniaDetall = Comanda.ExecuteScalar
                                Else
                                    strPartidaLiniaDetall = ""
                                End If

                                ' The test also lets "0" through, so a line with PrePParId 0 looks
                                ' up ParId 0.
                                If strPartidaLiniaDetall <> "" Then
                                    Consulta = "Select ParCodi from Partides Where ParId = " & strPartidaLiniaDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    ' PartidaLinia becomes Nothing when no Partides row has that
                                    ' id, and it then compares equal to "" in the checks below.
                                    PartidaLinia = Comanda.ExecuteScalar
                                End If

                                Consulta = "Select ad.AsdCentreCost from AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                Comanda = New OleDbCommand(Consulta, Con3)
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    ' The line's own cost centre, with a null stored as "".
                                    strCentre = Comanda.ExecuteScalar
                                Else
                                    strCentre = ""
                                End If

                                ' Declared with an initial value inside the loop, so a centre
                                ' found for one line does not carry over to the next.
                                Dim PrevoIdCentre As String = ""
                                Dim PrevoIdPartida As String
                                ' ImporteAsignar receives the line's AsdCentreCost text. It serves
                                ' only the IsNothing test below, whose two branches run the same
                                ' SUM.
                                Dim ImporteAsignar As String
                                Dim AsientoImporte As Double

                                Consulta = "Select ad.AsdCentreCost from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                Comanda = New OleDbCommand(Consulta, Con3)
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    ImporteAsignar = Comanda.ExecuteScalar
                                Else
                                    ImporteAsignar = ""
                                End If

                                Consulta = "Select ad.AsdImport from AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap  Where ad.AsdIdDet = " & IdDetall
                                Comanda = New OleDbCommand(Consulta, Con3)
                                If Not IsDBNull(Comanda.ExecuteScalar) Then
                                    ' The line's own amount, with a null stored as 0.
                                    AsientoImporte = Comanda.ExecuteScalar
                                Else
                                    AsientoImporte = 0
                                End If

                                ' Starts True for each line and turns False only when the margin
                                ' check fails.
                                Dim found As Boolean = True

                                'Comprovación existencia de combinación CPP y actualización de import
                                If Me.txtAssignaPressupost.Text <> "" Then
                                    Dim ImporteLineaCentres As Double = 0
                                    ' Holds a cost centre code, not a budget code: the highest
                                    ' centre among the lines without a budget.
                                    Dim strPresupostAnalitic_codi As String

                                    If Not IsNothing(ImporteAsignar) Then
                                        Consulta = "SELECT SUM(ad.AsdImport) FROM AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' ImporteLineaCentres is the total that the percentage
                                        ' applies to: every line of this entry, account and
                                        ' journal.
                                        ImporteLineaCentres = Comanda.ExecuteScalar
                                    Else
                                        Consulta = "SELECT SUM(ad.AsdImport) FROM AssentDet ad LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value & " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False)
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ImporteLineaCentres = Comanda.ExecuteScalar
                                    End If

                                    Dim ImportOrientativo As Double = 0
                                    valor = 0

                                    ' Same centre choice as in the split: the highest cost centre
                                    ' among lines still without a budget.
                                    Consulta = "SELECT MAX(ad2.AsdCentreCost) FROM ((AssentDet ad2 LEFT JOIN AssentCap ac2 ON ad2.AsdIdCap = ac2.AscIdCap) LEFT JOIN Pressupost pr2 ON pr2.PreId = ad2.PreId) WHERE ac2.AscNúmero = " & row.Cells("AscNúmero").Value & " " &
                                    "AND ad2.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) & " " &
                                    "AND ac2.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) & " " &
                                    "AND (pr2.PreId = 0 OR pr2.PreId IS NULL)"

                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        strPresupostAnalitic_codi = Comanda.ExecuteScalar
                                    Else
                                        strPresupostAnalitic_codi = ""
                                    End If

                                    Consulta = "SELECT SUM(ad.AsdImport) FROM ((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value &
                                    " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) &
                                    " AND (pr.PreId = 0 OR pr.PreId IS NULL)" &
                                    " AND ad.AsdCentreCost = " & aSqlString(strPresupostAnalitic_codi, False)
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    ' ImporteLinea is assigned only when the sum is not null. It
                                    ' is declared outside the row loop, which is why it is reset
                                    ' to 0 after the check.
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        ImporteLinea = Comanda.ExecuteScalar
                                    End If


                                    Consulta = "SELECT SUM(ad.AsdImport) FROM (((AssentDet ad LEFT JOIN AssentCap ac ON ad.AsdIdCap = ac.AscIdCap) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE ac.AscNúmero = " & row.Cells("AscNúmero").Value &
                                    " AND ad.AsdCompte = " & aSqlString(row.Cells("AsdCompte").Value, False) &
                                    " AND ac.AscDiari = " & aSqlString(row.Cells("AscDiari").Value, False) &
                                    " AND pr.PreCodi = " & aSqlString(txtAssignaPressupost.Text, False) &
                                    " AND ad.AsdCentreCost = " & aSqlString(strPresupostAnalitic_codi, False) &
                                    " AND pa.ParCodi = " & aSqlString(txtAssignaPartida.Text, False)

                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    If Not IsDBNull(Comanda.ExecuteScalar) Then
                                        ' Lines that already carry the typed budget, centre and
                                        ' partida count as available, so applying the same codes
                                        ' again does not fail the margin check.
                                        ImporteLinea = ImporteLinea + Comanda.ExecuteScalar
                                    End If

                                    If Me.lblPercOImport.Text = "%" Then
                                        Dim PercValor As Decimal = Me.txtAssignaPercentatgePressupost.Text
                                        PercValor = PercValor / 100
                                        ' Rounded to cents with halves to even, as in split mode.
                                        ImportDeduible = Math.Round(ImporteLineaCentres * PercValor, 2)
                                        ' Example: a total of 1,000.00 at 100 deducts 1,000.00.
                                        ' With 600.00 free in the centre and nothing yet on the
                                        ' target codes, ImportOrientativo is -400.00 and the line
                                        ' is refused. With all 1,000.00 free it is 0.00 and
                                        ' accepted.
                                        ImportOrientativo = Math.Round(ImporteLinea - ImportDeduible, 2)
                                        valor = valor + (PercValor * 100)
                                    Else
                                        ' In amount mode the box value, rounded to cents, is
                                        ' compared with the free amount. For example, 150.00
                                        ' against 120.00 free gives -30.00, and the line is
                                        ' refused.
                                        ImportDeduible = Math.Round(CDbl(Me.txtAssignaPercentatgePressupost.Text), 2)
                                        ImportOrientativo = Math.Round(ImporteLinea - ImportDeduible, 2)
                                    End If

                                    ' Reset so the next line does not start from this line's sum.
                                    ImporteLinea = 0

                                    Consulta = "SELECT * FROM AssentDet ad  LEFT JOIN AssentCap ac on ad.AsdIdCap = ac.AscIdCap Where ad.AsdIdDet = " & IdDetall
                                    Comanda = New OleDbCommand(Consulta, Con3)
                                    ' valor was reset to 0 above, so here it holds only this
                                    ' percentage. Exit For leaves this grid row's line loop, and
                                    ' UPDATEs already run for earlier lines stay.
                                    If ImportOrientativo < 0 Or valor > 100 Then

                                        MsgBox(Trad("No es compta amb el marge disponible per imputar." & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Data: " & row.Cells("AscData").Value & vbNewLine &
                                                        "Compte: " & fila("AsdCompte") & "{ES}No se cuenta con el margen disponible para imputar." & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Fecha: " & row.Cells("AscData").Value & vbNewLine &
                                                        "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)

                                        found = False
                                        OmplirLinies = True


                                        Exit For
                                    End If

                                End If

                                ' Nothing and "" become "0" only so the PreBaixa query stays valid
                                ' SQL. Right after the query they go back to "", and the case
                                ' tests below rely on that.
                                If strPresupost Is Nothing Then
                                    strPresupost = "0"
                                End If

                                If strPresupostLiniaDetall Is Nothing Or strPresupostLiniaDetall = "" Then
                                    strPresupostLiniaDetall = "0"
                                End If

                                Dim MyPres2isNothing As Boolean = False

                                ' For example, with a typed budget id of 12 and a line without a
                                ' budget, the query tests PreId = 12 OR PreId = 0.
                                Consulta = "SELECT COUNT(*) FROM Pressupost WHERE (PreId = " & strPresupost & " OR PreId = " & strPresupostLiniaDetall & ") AND PreBaixa <> 0"
                                Comanda = New OleDbCommand(Consulta, Con3)
                                ' Counts the withdrawn budgets among both ids, so either one
                                ' blocks the line. When none is withdrawn, the line passes.
                                MyPres2isNothing = CInt(Comanda.ExecuteScalar) > 0

                                If strPresupost = "0" Then
                                    strPresupost = ""
                                End If

                                If strPresupostLiniaDetall = "0" Then
                                    strPresupostLiniaDetall = ""
                                End If

                                ' A withdrawn budget skips the whole update and the zero-line
                                ' cleanup for this line; the loop moves on to the next line.
                                If MyPres2isNothing = True Then
                                    ' Shown for each blocked line, since the loop goes on to the
                                    ' next line of the grid row.
                                    MsgBox(Trad("El pressupost està donat de baixa." & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Data: " & row.Cells("AscData").Value & vbNewLine &
                                            "Compte: " & fila("AsdCompte") & "{ES}El presupuesto está dado de baja." & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Fecha: " & row.Cells("AscData").Value & vbNewLine &
                                            "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                    MyPres2isNothing = True
                                    OmplirLinies = True
                                End If


                                ' The codes are written only when the margin check passed and no
                                ' withdrawn budget was found. On a margin failure the Exit For
                                ' above has already left the line loop.
                                If (found = True) And (MyPres2isNothing = False) Then


                                    ' All three boxes: the partida must belong to the typed
                                    ' budget, and so must the centre unless the line has no centre
                                    ' of its own. The line then gets all three codes.
                                    If Not Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Not Me.txtAssignaPartida.Text = "" Then

                                        ' As in split mode, the partida and the centre must each
                                        ' be registered for the typed budget, and each lookup
                                        ' returns the first match or Nothing.
                                        Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And pp.PrePPreId = " & strPresupost
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        PrevoIdPartida = Comanda.ExecuteScalar
                                        Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(Me.txtAssignaCentre.Text, False) & " And PreCenPreId = " & strPresupost
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        PrevoIdCentre = Comanda.ExecuteScalar

                                        If Not IsNothing(PrevoIdPartida) Then
                                            ' A line without a centre accepts the typed centre
                                            ' even when the centre lookup found nothing.
                                            If Not IsNothing(PrevoIdCentre) Or IsNothing(strCentre) Or strCentre = "" Then

                                                ' Only this detail line is updated, and its amount
                                                ' is not touched in this branch.
                                                Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set PrePParId = " & strPartida & ", AsdCentreCost = " & aSqlString(Me.txtAssignaCentre.Text, False) & ", PreId = " & strPresupost & " Where ad.AsdIdDet = " & IdDetall
                                                OmplirLinies = True

                                            Else
                                                MsgBox(Trad("El centre de cost no existeix en el pressupost" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                        "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                        "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                        "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)

                                                OmplirLinies = False

                                            End If

                                        Else

                                            MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        End If

                                    ElseIf Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Not Me.txtAssignaPartida.Text = "" Then

                                        'Comprobamos try que si existe la combinacion del centre y la partida en el presupuesto, si existe adjudicamos valores. Si no, avisamos y no.
                                        Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And PrePPreId = " & strPresupost
                                        ' With the centre box empty, the line's own centre must
                                        ' belong to the typed budget. The UPDATE writes partida
                                        ' and budget and leaves the centre as it is.
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        PrevoIdPartida = Comanda.ExecuteScalar

                                        If Not IsNothing(strCentre) Or strCentre = "" Then
                                            ' The line's own centre is tested against the typed
                                            ' budget, since the centre box is empty.
                                            PrevoIdCentre = strCentre
                                            Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupost
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdCentre = Comanda.ExecuteScalar
                                            If IsNothing(PrevoIdCentre) Then
                                                MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                OmplirLinies = False

                                            End If
                                        End If

                                        ' Either a centre registered for the budget or a line with
                                        ' no centre lets the update through. Here the centre is
                                        ' tested first and the partida second, the reverse of the
                                        ' three-box branch.
                                        If PrevoIdCentre <> "" Or IsNothing(strCentre) Or strCentre = "" Then
                                            If Not IsNothing(PrevoIdPartida) Then

                                                ' Writes the partida id and the budget id, and the
                                                ' line keeps its centre.
                                                Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set PrePParId = " & strPartida & ", PreId = " & strPresupost & " Where ad.AsdIdDet = " & IdDetall

                                                'Cas que actualitzi una linia de detall
                                                OmplirLinies = True
                                            Else

                                                MsgBox(Trad("La partida no existeix en el pressupost " & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La prtida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                OmplirLinies = False

                                            End If
                                        End If

                                        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                                    ElseIf Me.txtAssignaCentre.Text <> "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text <> "" Then

                                        ' Centre and partida without a budget box: the partida is
                                        ' checked against the line's existing budget, so a line
                                        ' without one is refused. The UPDATE below writes only
                                        ' PrePParId.
                                        If strPresupostLiniaDetall = "" Then
                                            ' Shown once for every unbudgeted line of the grid
                                            ' row, since the loop carries on with the next line.
                                            MsgBox(Trad("La partida necessita un pressupost" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                            "Compte: " & fila("AsdCompte") & "{ES}La partida necesita un presupuesto" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                            "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        Else
                                            ' The typed partida is checked against the budget the
                                            ' line already has, since no budget is typed.
                                            Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdPartida = Comanda.ExecuteScalar
                                            If Not IsNothing(PrevoIdPartida) Then
                                                Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set PrePParId = " & strPartida & " Where ad.AsdIdDet = " & IdDetall
                                                OmplirLinies = True
                                            Else
                                                MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                OmplirLinies = False
                                            End If
                                        End If

                                    ElseIf Me.txtAssignaCentre.Text = "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text <> "" Then

                                        ' Partida box only: the same rule applies, since the
                                        ' partida needs the budget already on the line.
                                        If strPresupostLiniaDetall = "" Then
                                            ' As in the previous branch, a line without a budget
                                            ' is refused and the loop moves on to the next line.
                                            MsgBox(Trad("La partida necessita un pressupost" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                            "Compte: " & fila("AsdCompte") & "{ES}La pertida necesita un presupuesto" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                            "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        Else
                                            Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(Me.txtAssignaPartida.Text, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdPartida = Comanda.ExecuteScalar
                                            ' The partida passes only when the lookup returned a
                                            ' real code, not Nothing or a null.
                                            If Not IsNothing(PrevoIdPartida) And Not IsDBNull(PrevoIdPartida) Then
                                                Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set PrePParId = " & strPartida & " Where ad.AsdIdDet = " & IdDetall
                                                OmplirLinies = True
                                            Else
                                                MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                OmplirLinies = False
                                            End If
                                        End If

                                    ElseIf Me.txtAssignaCentre.Text <> "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then

                                        ' The typed centre is checked against the line's own
                                        ' budget when it has one. A line without a budget, or
                                        ' without a centre, accepts the typed centre.
                                        If strPresupostLiniaDetall <> "" Then
                                            PrevoIdCentre = Me.txtAssignaCentre.Text
                                            Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdCentre = Comanda.ExecuteScalar
                                        Else
                                            PrevoIdCentre = ""
                                        End If

                                        If strPartidaLiniaDetall <> "" Then
                                            PrevoIdPartida = PartidaLinia
                                            Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(PrevoIdPartida, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdPartida = Comanda.ExecuteScalar
                                        End If

                                        ' A line without a budget or without a centre takes the
                                        ' typed centre with no check. A line with both needs the
                                        ' typed centre registered for its own budget.
                                        If PrevoIdCentre <> "" Or IsNothing(strCentre) Or strCentre = "" Or strPresupostLiniaDetall = "" Then
                                            Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdCentreCost = " & aSqlString(Me.txtAssignaCentre.Text, False) & " Where ad.AsdIdDet = " & IdDetall
                                            OmplirLinies = True
                                        Else
                                            MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        End If

                                    ElseIf Me.txtAssignaCentre.Text <> "" And Me.txtAssignaPressupost.Text <> "" And Me.txtAssignaPartida.Text = "" Then

                                        ' The line's partida must also be registered for the typed
                                        ' budget, since the line is about to move to that budget.
                                        If strPartidaLiniaDetall <> "" And strPartidaLiniaDetall <> "0" Then
                                            PrevoIdPartida = PartidaLinia
                                            Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(PrevoIdPartida, False) & " And PrePPreId = " & strPresupost
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdPartida = Comanda.ExecuteScalar
                                        End If

                                        ' PrevoIdPartida is Nothing when that check failed, and
                                        ' Nothing <> "" is False, so in that case only a line
                                        ' whose partida id is "" or "0" passes.
                                        If PrevoIdPartida <> "" Or strPartidaLiniaDetall = "" Or strPartidaLiniaDetall = "0" Then
                                            ' Writes centre and budget together; the partida
                                            ' already on the line is kept.
                                            Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set AsdCentreCost = " & aSqlString(Me.txtAssignaCentre.Text, False) & ", PreId = " & strPresupost & " Where ad.AsdIdDet = " & IdDetall
                                            OmplirLinies = True
                                        Else
                                            MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        End If

                                        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                                    ElseIf Me.txtAssignaCentre.Text = "" And Not Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then

                                        ' Budget box only: the line's centre, if any, must belong
                                        ' to the typed budget, and only PreId is written.
                                        If PartidaLinia <> "" And strPartidaLiniaDetall <> "0" Then

                                            ' The partida is checked against the line's own budget
                                            ' here, while the centre below is checked against the
                                            ' typed one.
                                            PrevoIdPartida = PartidaLinia
                                            Consulta = "Select ParCodi from PressupostPartides pp left join Partides pa On pa.ParId = pp.PrePParId where ParCodi Like " & aSqlString(PrevoIdPartida, False) & " And PrePPreId = " & strPresupostLiniaDetall
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            If Not IsDBNull(Comanda.ExecuteScalar) Then
                                                PrevoIdPartida = Comanda.ExecuteScalar
                                            End If
                                        Else
                                            PrevoIdPartida = ""
                                        End If

                                        If strCentre <> "" Then
                                            PrevoIdCentre = strCentre
                                            Consulta = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like " & aSqlString(PrevoIdCentre, False) & " And PreCenPreId = " & strPresupost
                                            Comanda = New OleDbCommand(Consulta, Con3)
                                            PrevoIdCentre = Comanda.ExecuteScalar
                                        End If

                                        If PrevoIdPartida <> "" Or PartidaLinia = "" Or PartidaLinia = "0" Then
                                            If PrevoIdCentre <> "" Or IsNothing(strCentre) Or strCentre = "" Then
                                                ' Writes only PreId, and the line keeps its partida
                                                ' and centre.
                                                Consulta = "Update AssentDet ad Left join AssentCap ac on ad.AsdIdCap = ac.AscIdCap set PreId = " & strPresupost & " Where ad.AsdIdDet = " & IdDetall
                                                OmplirLinies = True
                                            Else
                                                MsgBox(Trad("El centre no existeix en el pressupost" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                                "Compte: " & fila("AsdCompte") & "{ES}El centro no existe en el presupuesto" & vbNewLine &
                                                "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                                "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                                "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                                OmplirLinies = False
                                            End If
                                        Else
                                            MsgBox(Trad("La partida no existeix en el pressupost" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                            "Compte: " & fila("AsdCompte") & "{ES}La partida no existe en el presupuesto" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                            "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                            OmplirLinies = False
                                        End If

                                        '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                                    ElseIf Me.txtAssignaCentre.Text = "" And Me.txtAssignaPressupost.Text = "" And Me.txtAssignaPartida.Text = "" Then
                                        ' Shown once for every line of the grid row, since nothing
                                        ' stops the loop in this case.
                                        MsgBox(Trad("Els camps no contenen cap valor per assignar" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centre: " & fila("AsdCentreCost") & vbNewLine &
                                            "Compte: " & fila("AsdCompte") & "{ES}Los cmpos no contienen nungún valor para asignar" & vbNewLine &
                                            "Número: " & row.Cells("AscNúmero").Value & vbNewLine &
                                            "Centro: " & fila("AsdCentreCost") & vbNewLine &
                                            "Cuenta: " & fila("AsdCompte"), "", False), MsgBoxStyle.Exclamation)
                                        OmplirLinies = False

                                    End If

                                    ' Runs the UPDATE chosen above, then cleans up the whole entry
                                    ' and account.
                                    If OmplirLinies Then

                                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                                        'Aquí definim les expressions per fer els updates al detall
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        ' Runs the UPDATE held in Consulta for this one line
                                        ' before the cleanup below.
                                        Comanda.ExecuteNonQuery()

                                        'Borrem les linies que han quedat amb impot 0 perquè es deien el mateix
                                        Dim cap As New clsGwAssentCap

                                        ' This removes every line of this entry, account and
                                        ' journal whose amount is exactly 0.00, not only the line
                                        ' just updated. It runs again after each updated line.
                                        Consulta = "DELETE ad.* FROM AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap WHERE ac.AscNúmero = " & AsientoId & " AND ad.AsdCompte = " & aSqlString(AsientoCompte, False) & " AND ac.AscDiari = " & aSqlString(AsientoDiari, False) & " AND ad.AsdImport = 0.00"
                                        Comanda = New OleDbCommand(Consulta, Con3)
                                        resultat = Comanda.ExecuteNonQuery()

                                        ' This is called after the DELETE, so it works on the
                                        ' lines that remain, over the same open Con3.
                                        cap.RenumerarLiniesDetall(LaActual, row.Cells("AsdIdCap").Value, Con3)


                                    End If
                                End If
                                ' Reset so that the next line starts from a passing state.
                                found = True
                                MyPres2isNothing = False
                            Next
                        End If

                    End If
                Next
                '*******************TANQUEM CONNEXIÓ AMB LA BBDD*********************************

                Con3.Close()
                ' Closed only after every selected row. Each statement above committed on its own,
                ' so rows handled before an error keep their changes.
                Con3.Dispose()

                '*******************TANQUEM CONNEXIÓ AMB LA BBDD*********************************

            End If

            ' Reached whether or not xComprovacioFinalAssigna passed. The early Exit Sub paths
            ' (empty grid, no selection, answer No) skip this refresh.
            zOmplirGrid("")


            ' Restores the cursor that was set to WaitCursor after confirmation.
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Any exception not caught by the per-line Try of split mode ends here, which also
            ' skips the zOmplirGrid refresh.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' On the normal path Con3 was already closed and disposed. Calling Dispose again on a
            ' connection is allowed, so this one line covers the exception paths too.
            If Con3 IsNot Nothing Then Con3.Dispose()
            ' Restores the cursor on every exit, including the early Exit Sub paths and
            ' exceptions.
            Me.Cursor = Cursors.Default
        End Try

    End Sub


#End Region

End Class
