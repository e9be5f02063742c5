Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.Drawing
Imports ValteRen.modFuncions
Imports ValteRen.modGemWinComú
Imports ValteRen.modValteRen

Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form


#Region "Omplir Grid"

    ''' <summary>
    ''' Rebuilds the filter from the text boxes and checked lists, and refills the four checked
    ''' lists from the lines of the listed account prefixes. It loads the grid and the totals only
    ''' when some filter is set or chkCarregarTots is checked. Otherwise it leaves the grid empty
    ''' and waits for a filter.
    ''' </summary>
    Sub zOmplirGrid(Optional ByVal xId As String = "")
        ' xData receives only the converted start date of the single-date branch; converting the
        ' text into it is the step that fails on text that is not a date.
        Dim xData As Date

        Dim mDataAvui As Date = Date.Now
        Dim xDataAvui As String = Format(mDataAvui, "dd/MM/yyyy")

        ' mFiltre collects every condition as text that starts with AND. It must start empty on
        ' each call because it is appended to the grid, background and totals queries. An empty
        ' value after all the checks below means that no filter is set.
        mFiltre = ""

        ' Buttons and text boxes are reset before the filters are read. The loops below highlight
        ' a button and lock its text box again only when that list still has a checked item.
        btnFiltratgeMúltipleCompte.Image = My.Resources.multilple
        btnFiltratgeMúltipleCentre.Image = My.Resources.multilple
        btnFiltratgeMúltiplePartida.Image = My.Resources.multilple
        btnFiltratgeMúltiplePressupost.Image = My.Resources.multilple
        txtBuscaCompte.ReadOnly = False
        txtBuscaCentre.ReadOnly = False
        txtBuscaPartida.ReadOnly = False
        txtBuscaPressupost.ReadOnly = False
        ' ClearSelected removes only the highlight, not the checks. The checks of both hidden
        ' lists go when those lists are cleared and refilled further down.
        chkListBoxPartidesInvisible.ClearSelected()
        chkListBoxPressupostInvisible.ClearSelected()

        ' Because mFiltre was just cleared, the loading text shows whenever mPrimeraCarregadaDgv
        ' is False or load-all is checked. The waiting text shows only when the flag is True and
        ' load-all is unchecked.
        If Not mPrimeraCarregadaDgv Or mFiltre <> "" Or chkCarregarTots.Checked Then
            lblProcésEnCurs.Text = Trad("Carregant els assentaments del diari{ES}Cargando los asientos del diario") & "  " & LaActual.DiariActiuId
            lblProcésEnCurs.Visible = True
            ' Refresh paints the label at once, because the queries below run on the UI thread and
            ' the form would not repaint before they finish.
            lblProcésEnCurs.Refresh()
        Else
            lblProcésEnCurs.Text = Trad("Esperant un filtratge...{ES}Esperando un filtraje...") & "  " & LaActual.DiariActiuId
            lblProcésEnCurs.Visible = True
            lblProcésEnCurs.Refresh()
        End If
        ' The cursor is reset on each way out of the Try: the normal end, the early Exit Sub in
        ' the date check, and the outer Catch.
        Me.Cursor = Cursors.WaitCursor

        Try

            ' Background query with one row per detail line (AsdIdDet), carrying its header date,
            ' account, centre, partida and pressupost codes and descriptions. It is filled below
            ' before any filter is appended, and it feeds only the filter lists. The account test
            ' keeps codes that start with 6 or with 20 to 23, plus the exact code 5240000. For
            ' example, 6230001 and 2100005 pass, while 5240001 and 2400000 do not.
            mSelectBg = "SELECT ad.AsdIdDet, ac.AscData, ad.AsdCompte, co.ComDescripció, ad.AsdDH, ad.AsdImport, ad.AsdCentreCost, ce.CenDescripció, pa.ParId, pa.ParCodi, pa.ParDesc, pr.PreId, pr.PreCodi, pr.PreDesc, ad.PrePParId FROM (((((AssentDet ad LEFT JOIN AssentCap ac ON ac.AscIdCap = ad.AsdIdCap) LEFT JOIN Centres ce ON ce.CenCodi = ad.AsdCentreCost) LEFT JOIN Pressupost pr ON pr.PreId = ad.PreId) LEFT JOIN Comptes co ON co.ComCodi = ad.AsdCompte) LEFT JOIN Partides pa ON pa.ParId = ad.PrePParId) WHERE (((LEFT([ad].[AsdCompte],1))='6') OR ((LEFT([ad].[AsdCompte],2))='20') OR ((LEFT([ad].[AsdCompte],2))='21') OR ((LEFT([ad].[AsdCompte],2))='22') OR ((LEFT([ad].[AsdCompte],2))='23')) OR ([ad].[AsdCompte] = '5240000')"

            ' mSelect is rebuilt from scratch whenever mPrimeraCarregadaDgv is False, and the
            ' method sets that flag False once a call reaches its end. Rebuilding matters because
            ' the filters, the diari condition and the GROUP BY are appended to mSelect further
            ' down, and appending them to an older text would repeat them.
            If Not mPrimeraCarregadaDgv Then
                ' Grid query that groups detail lines into one row per entry, account, control and
                ' description. Its account prefix test is the same as in mSelectBg, but here the
                ' whole OR group is in parentheses, so every appended AND condition binds to all
                ' of it. Every amount is signed: AsdDH = 'D' adds AsdImport and any other value
                ' subtracts it. Derived tables supply the sum per account and header (Expr1), the
                ' supplier data per header and control (DadesCompte), and the payment data per
                ' control (consulta_pagos).
                mSelect = "SELECT
                            ac.AscNúmero,
                        ad.AsdIdCap,
                            ac.AscData,
                            ad.AsdCompte,
                            ad.AsdDescripció,


                        Expr1.SumaDeAsdImport,

                            ad.AsdControl,


                        (
                        select  Sum   (IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                        from  AssentDet AS ad25
                         WHERE

                            ad25.AsdCompte= ad.AsdCompte

                            AND ad25.AsdIdCap=ad.AsdIdCap and ad25.AsdControl=ad.asdControl and
                        (ad25.PreId<>0 And ad25.PreId Is Not NULL)) AS Expr1,
                        
                        (
                        (
                                SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                FROM AssentDet AS ad25
                                WHERE ad25.AsdCompte = ad.AsdCompte
                                    AND ad25.AsdIdCap = ad.AsdIdCap


                                GROUP BY ad25.AsdCompte, ad25.AsdIdCap
                            ) -
                            (
                                SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                FROM AssentDet AS ad25
                                WHERE ad25.AsdCompte = ad.AsdCompte
                                    AND ad25.AsdIdCap = ad.AsdIdCap
                                    AND ad25.AsdControl = ad.AsdControl
                                    AND (ad25.PreId <> 0 AND ad25.PreId IS NOT NULL)
                            )
                            
                        ) AS Diferencia,

                        IIF(

                            ((SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                       FROM AssentDet AS ad25
                                       WHERE ad25.AsdCompte = ad.AsdCompte
                                       AND ad25.AsdIdCap = ad.AsdIdCap) is null) or

                        ((SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                       FROM AssentDet AS ad25
                                       WHERE ad25.AsdCompte = ad.AsdCompte
                                       AND ad25.AsdIdCap = ad.AsdIdCap) = 0 ), 0,


                               ((SELECT SUM(IIF(ad26.AsdDH = 'D', ad26.AsdImport, ad26.AsdImport * -1))  FROM AssentDet AS ad26  
                        WHERE ad26.AsdCompte = ad.AsdCompte    AND ad26.AsdIdCap = ad.AsdIdCap     AND (ad26.PreId <> 0 AND ad26.PreId IS NOT NULL) )/
                                 (SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                       FROM AssentDet AS ad25
                                       WHERE ad25.AsdCompte = ad.AsdCompte
                                       AND ad25.AsdIdCap = ad.AsdIdCap)) * 100)
                            AS Expr2,


                            IIf(DadesCompte.ComDescripció IS NULL, (SELECT ComDescripció FROM Comptes WHERE Comptes.ComCodi = ad.AsdCompte), DadesCompte.ComDescripció) AS ComDescripció, 
                            DadesCompte.ComNif,
                            IIF(
                                (LEFT(ad.AsdCompte, 3) <> '642') AND (LEFT(ad.AsdCompte, 3) <> '640'),
                                consulta_pagos.MaxAscData,
                                ''
                            ) AS MaxAscData,    
                            IIF(
                                (LEFT(ad.AsdCompte, 3) <> '642') AND (LEFT(ad.AsdCompte, 3) <> '640'),
                                consulta_pagos.MaxAsdCompte1,
                                ''
                            ) AS MaxAsdCompte1,    
                            IIF(
                                (LEFT(ad.AsdCompte, 3) <> '642') AND (LEFT(ad.AsdCompte, 3) <> '640'),
                                consulta_pagos.MaxAscNúmero,
                                ''
                            ) AS MaxAscNúmero,                              

                            MAX(
                                IIF(
                                    ad.AsdRefDocument IS NULL OR ad.AsdRefDocument = '', 
                                    (
                                        SELECT MAX(ad51.AsdRefDocument) 
                                        FROM AssentDet ad51 
                                        WHERE ad51.AsdCompte = ad.AsdCompte
                                        AND ad51.AsdIdCap = ad.AsdIdCap
                                    ), 
                                    ad.AsdRefDocument
                                )
                            ) AS AsdRefDocument,

                             IIF(ad.AsdComentari IS NULL OR ad.AsdComentari = '', '', ad.AsdComentari) AS AsdComentari,

                            ac.AscDiari
                        FROM
                            (
                                (
                                    (
                                       (
                                        (
                                        (
                                        AssentDet AS ad
                                        LEFT JOIN AssentCap AS ac ON ad.AsdIdCap = ac.AscIdCap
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

                                LEFT JOIN
                                    (
                                    SELECT
                                        ad25.AsdCompte,
                                        ad25.AsdIdCap,
                                        SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1)) AS SumaDeAsdImport
                                    FROM
                                        AssentDet AS ad25
                                    GROUP BY
                                        ad25.AsdCompte,
                                        ad25.AsdIdCap
                                    ) AS Expr1
                                ON (Expr1.AsdCompte = ad.AsdCompte)
                                    AND (Expr1.AsdIdCap = ad.AsdIdCap)
                          )
                            LEFT JOIN
                          (
                                SELECT
                                    ad26.AsdCompte,
                                    ad26.AsdIdCap,
                                    SUM(IIF(ad26.AsdDH = 'D', ad26.AsdImport, ad26.AsdImport * -1)) / (
                                        SELECT SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1))
                                        FROM AssentDet AS ad25
                                        WHERE
                                            ad25.AsdCompte = ad26.AsdCompte
                                            AND ad25.AsdIdCap = ad26.AsdIdCap
                                    ) * 100 AS Expr2
                                FROM
                                    AssentDet AS ad26
                                WHERE
                                    (ad26.PreId <> 0 AND ad26.PreId IS NOT NULL)
                                GROUP BY
                                    ad26.AsdCompte,
                                    ad26.AsdIdCap
                                ) AS Expr2
                            ON (Expr2.AsdCompte = ad.AsdCompte)
                                AND (Expr2.AsdIdCap = ad.AsdIdCap)
            )
            LEFT JOIN 
            (



            select 

            CDATE(LEFT(RESULTAT,INSTR(RESULTAT,'&&&')-1)) AS MaxAscData,

            MID(RESULTAT,INSTR(RESULTAT,'&&&')+3  ,  INSTR(RESULTAT,'%%%')-(INSTR(RESULTAT,'&&&')+3)   )   AS MaxAsdCompte,


            TRIM(MID(RESULTAT,INSTR(RESULTAT,'$$$')+3,   255   )   )  AS ControlPago,


            MID(RESULTAT,INSTR(RESULTAT,'%%%')+3,     INSTR(RESULTAT,'$$$')-(INSTR(RESULTAT,'%%%')+3)   )   AS MaxAscNúmero ,

            IIf(
                LEFT(MaxAsdCompte,3) = '464',
                'TARJETA, ' & MaxAsdCompte,
                IIf(
                    LEFT(MaxAsdCompte, 3) = '570',
                    'CAJA, ' & MaxAsdCompte,
                    IIf(
                        LEFT(MaxAsdCompte, 2) = '40' OR LEFT(MaxAsdCompte, 2) = '41',
                        'BANCO, ' & MaxAsdCompte,
                        ''
                    )
                )
            ) AS MaxAsdCompte1

            FROM
            (
            SELECT

            MAX(CSTR(Year(ac3.AscData) & '/' & Month(ac3.AscData) & '/' & Day(ac3.AscData)) & '&&&' & AD5.AsdCompte & '%%%' & ac3.AscDiari & ' ' & CSTR(ac3.AscNúmero) & '$$$' & ad5.AsdControl) AS Resultat
                

                                                FROM
                                                    AssentDet ad5
                                                    LEFT JOIN AssentCap ac3 ON ac3.AscIdCap = ad5.AsdIdCap

                                                

                                                GROUP BY
                                                    ad5.AsdControl




            ) consulta_result ) As consulta_pagos

ON ((consulta_pagos.ControlPago = ad.AsdControl))
            ) 
            )

                        WHERE
                            (
                                ((LEFT(ad.AsdCompte, 1))='6')
                                OR ((LEFT(ad.AsdCompte, 2))='20')
                                OR ((LEFT(ad.AsdCompte, 2))='21')
                                OR ((LEFT(ad.AsdCompte, 2))='22')
                                OR ((LEFT(ad.AsdCompte, 2))='23')
                                OR (ad.AsdCompte ='5240000')
                            ) "
            End If

            ' pbConexió is a form field. It is opened once and shared by every adapter and
            ' ExecuteScalar call in this method, and the Finally block closes it.
            pbConexió = New OleDbConnection(LaActual.CadenaConnexió)
            pbConexió.Open()

            ' The background table is filled before mFiltre and the diari condition are appended
            ' to mSelectBg. The filter lists therefore offer values from every matching line of
            ' every diari, not only from the current selection.
            Dim pbAdaptBg As New OleDb.OleDbDataAdapter(mSelectBg, pbConexió)
            Dim pbTableBg As New DataTable
            pbAdaptBg.Fill(pbTableBg)

            Dim pbKeysBg(0) As DataColumn
            pbKeysBg(0) = pbTableBg.Columns("AsdIdDet")
            ' Setting the key throws if an AsdIdDet value repeats.
            pbTableBg.PrimaryKey = pbKeysBg

            'Aquest és per omplir els filtres:

            Dim distinctComptes As List(Of String) = pbTableBg.AsEnumerable().Select(Function(x) x.Field(Of String)("AsdCompte")).Distinct().ToList()

            ' Sorting makes a first fill list the codes in ascending text order after the empty
            ' entry. Codes that first appear on a later call are added at the end of the list
            ' instead.
            distinctComptes.Sort()


            ' The empty entry is added only once, and on a first fill it lands at index 0. The
            ' checked-list code below reads index 0 as that entry.
            If chkListBoxComptes.Items.Contains(Trad("Buit{ES}Vacío")) = False Then
                chkListBoxComptes.Items.Add(Trad("Buit{ES}Vacío"))
            End If

            ' The visible list is not cleared here, so codes added on earlier calls stay in it and
            ' keep their checks. The Contains test prevents duplicates.
            For Each CodiCompte As String In distinctComptes

                ' Field(Of String) gives Nothing for a Null value, so Null accounts are skipped
                ' here. They are reached through the empty entry instead.
                If IsNothing(CodiCompte) = False Then
                    If chkListBoxComptes.Items.Contains(CodiCompte) = False Then
                        chkListBoxComptes.Items.Add(CodiCompte)
                    End If
                End If
            Next

            ' Centre codes come from AsdCentreCost in the same background table. They are sorted
            ' and merged in the same way as accounts.
            Dim distinctCentres As List(Of String) = pbTableBg.AsEnumerable().Select(Function(x) x.Field(Of String)("AsdCentreCost")).Distinct().ToList()
            distinctCentres.Sort()


            If chkListBoxCentre.Items.Contains(Trad("Buit{ES}Vacío")) = False Then
                chkListBoxCentre.Items.Add(Trad("Buit{ES}Vacío"))
            End If

            For Each CodiCentre As String In distinctCentres

                ' Unlike accounts, an empty-string centre is also skipped, leaving only the empty
                ' entry to stand for missing centres.
                If IsNothing(CodiCentre) = False And CodiCentre <> "" Then
                    If chkListBoxCentre.Items.Contains(CodiCentre) = False Then
                        chkListBoxCentre.Items.Add(CodiCentre)
                    End If
                End If
            Next

            ' Partida codes are the ParCodi values joined from Partides. Lines without a partida
            ' give Nothing and are left to the empty entry.
            Dim distinctPartides As List(Of String) = pbTableBg.AsEnumerable().Select(Function(x) x.Field(Of String)("ParCodi")).Distinct().ToList()
            distinctPartides.Sort()


            If chkListBoxPartides.Items.Contains(Trad("Buit{ES}Vacío")) = False Then
                chkListBoxPartides.Items.Add(Trad("Buit{ES}Vacío"))
            End If


            For Each CodiPartida As String In distinctPartides

                If IsNothing(CodiPartida) = False Then
                    If chkListBoxPartides.Items.Contains(CodiPartida) = False Then
                        chkListBoxPartides.Items.Add(CodiPartida)
                    End If
                End If
            Next

            '// Aquest és per omplir els filtres invisibles: 

            Dim xSelect As String = "SELECT ad.PrePParId 
                       FROM AssentDet ad 
                       LEFT JOIN Partides p ON ad.PrePParId = p.ParId   WHERE
               (
                  ((LEFT(ad.AsdCompte, 1))='6')
                  OR ((LEFT(ad.AsdCompte, 2))='20')
                  OR ((LEFT(ad.AsdCompte, 2))='21')
                  OR ((LEFT(ad.AsdCompte, 2))='22')
                  OR ((LEFT(ad.AsdCompte, 2))='23')
                  OR (ad.AsdCompte ='5240000')
                ) GROUP BY ad.PrePParId, p.ParCodi ORDER BY p.ParCodi"

            ' Second query, for the hidden partida list. It returns one row per PrePParId and
            ' ParCodi pair, has no diari condition, and is ordered by ParCodi.
            pbAdaptBg = New OleDb.OleDbDataAdapter(xSelect, pbConexió)
            Dim pbTableFiltre As New DataTable
            pbAdaptBg.Fill(pbTableFiltre)

            ' Null ids are dropped before Field(Of Integer), which cannot hold DBNull. The query
            ' orders by code so that this list follows the same order as the visible code list.
            Dim distinctPartidesAlt As List(Of Integer) = pbTableFiltre.AsEnumerable().AsEnumerable().Where(Function(x) Not IsDBNull(x("PrePParId"))).[Select](Function(x) x.Field(Of Integer)("PrePParId")).Distinct().ToList()


            ' The hidden list is emptied on every call, which also drops its old checks. Its
            ' checks are set again below only from the visible list's current checks.
            chkListBoxPartidesInvisible.Items.Clear()
            ' The empty entry is added first so that it sits at index 0, the index the filter code
            ' reads as Null or 0.
            chkListBoxPartidesInvisible.Items.Add(Trad("Buit{ES}Vacío"))

            ' Each Integer id becomes a String when it is assigned to the loop variable, so the
            ' hidden items are texts such as "12". That is the same form CStr produces in the
            ' IndexOf lookups below.
            For Each CodiPartidaAlt As String In distinctPartidesAlt
                ' Id 0 is not listed, because the empty entry already covers it through "= 0".
                If IsNothing(CodiPartidaAlt) = False AndAlso chkListBoxPartidesInvisible.Items.Contains(CodiPartidaAlt) = False And CodiPartidaAlt <> 0 Then
                    chkListBoxPartidesInvisible.Items.Add(CodiPartidaAlt)
                End If
            Next


            ' Pressupost codes are the PreCodi values of the background table, merged into the
            ' visible list like the others.
            Dim distinctPressupostos As List(Of String) = pbTableBg.AsEnumerable().Select(Function(x) x.Field(Of String)("PreCodi")).Distinct().ToList()
            distinctPressupostos.Sort()


            If chkListBoxPressupost.Items.Contains(Trad("Buit{ES}Vacío")) = False Then
                chkListBoxPressupost.Items.Add(Trad("Buit{ES}Vacío"))
            End If

            For Each CodiPressupost As String In distinctPressupostos

                If IsNothing(CodiPressupost) = False Then
                    If chkListBoxPressupost.Items.Contains(CodiPressupost) = False Then
                        chkListBoxPressupost.Items.Add(CodiPressupost)
                    End If
                End If
            Next

            '// Aquest és per omplir els filtres invisibles: 

            xSelect = "SELECT ad.PreId 
                       FROM AssentDet ad 
                       LEFT JOIN Pressupost p ON ad.PreId = p.PreId
                WHERE
               (
                  ((LEFT(ad.AsdCompte, 1))='6')
                  OR ((LEFT(ad.AsdCompte, 2))='20')
                  OR ((LEFT(ad.AsdCompte, 2))='21')
                  OR ((LEFT(ad.AsdCompte, 2))='22')
                  OR ((LEFT(ad.AsdCompte, 2))='23')
                  OR (ad.AsdCompte ='5240000')
                ) GROUP BY ad.PreId, p.PreCodi ORDER BY p.PreCodi"

            ' Same query shape as for partides, but for PreId and PreCodi, ordered by PreCodi.
            pbAdaptBg = New OleDb.OleDbDataAdapter(xSelect, pbConexió)
            pbTableFiltre = New DataTable
            pbAdaptBg.Fill(pbTableFiltre)

            Dim distinctPressupostosAlt As List(Of Integer) = pbTableFiltre.AsEnumerable().Where(Function(x) Not IsDBNull(x("PreId"))).[Select](Function(x) x.Field(Of Integer)("PreId")).Distinct().ToList()


            ' Cleared and rebuilt on every call, with the empty entry again at index 0.
            chkListBoxPressupostInvisible.Items.Clear()
            chkListBoxPressupostInvisible.Items.Add(Trad("Buit{ES}Vacío"))


            ' Ids become strings here too, which matches CStr(xFila("PreId")) in the lookup
            ' further down.
            For Each CodiPressupostAlt As String In distinctPressupostosAlt
                If IsNothing(CodiPressupostAlt) = False AndAlso chkListBoxPressupostInvisible.Items.Contains(CodiPressupostAlt) = False And CodiPressupostAlt <> 0 Then
                    chkListBoxPressupostInvisible.Items.Add(CodiPressupostAlt)
                End If
            Next

            ' Filtratge:

            Try

                '// BUSCA NÚM
                If Me.txtBuscaNum.Text <> "" Then
                    ' Val returns 0 for text that does not start with a number, so such input
                    ' filters on AscNúmero = 0.
                    mFiltre &= " AND ((ac.AscNúmero)=" & Val(Me.txtBuscaNum.Text) & ")"

                End If
                '// BUSCA TEXT Concepte(Descripció:)

                If Me.txtBuscaDescripcióAssent.Text <> "" Then
                    ' Single quotes are doubled so the text stays inside the SQL literal. The % on
                    ' both sides turns the search into a "contains" match.
                    mFiltre &= " AND ad.AsdDescripció like '%" & Replace(Me.txtBuscaDescripcióAssent.Text, "'", "''") & "%'"
                End If

                ' Control text uses a contains match like the description, with quotes doubled in
                ' the same way.
                If Me.txtBuscaControl.Text <> "" Then
                    mFiltre &= " AND ad.AsdControl like '%" & Replace(Me.txtBuscaControl.Text, "'", "''") & "%'"
                End If

                '// BUSCA TEXT Comentaris

                If Me.txtBuscaComentari.Text <> "" Then
                    ' Comment text is also a contains match on the detail line.
                    mFiltre &= " AND ad.AsdComentari like '%" & Replace(Me.txtBuscaComentari.Text, "'", "''") & "%'"
                End If

                If Me.txtBuscaDescripcióCompte.Text <> "" Then

                    ' Matches the supplier description from DadesCompte, or the account's own
                    ' description when DadesCompte has none, in the same way the ComDescripció
                    ' column is chosen.
                    mFiltre &= "AND ( DadesCompte.ComDescripció LIKE '%" & Replace(Me.txtBuscaDescripcióCompte.Text, "'", "''") & "%'
                                OR
                                (
                                    DadesCompte.ComDescripció IS NULL
                                    AND
                                    (SELECT ComDescripció FROM Comptes WHERE Comptes.ComCodi = ad.AsdCompte) LIKE  '%" & Replace(Me.txtBuscaDescripcióCompte.Text, "'", "''") & "%'
                                )
                            )
                        "

                End If

                '// BUSCA TEXT DATA

                If Me.txtBuscaData.Text <> "" And Me.txtBuscaData1.Text = "" Then

                    ' Assigning the text to a Date converts it and throws when the text is not a
                    ' date. The Catch below then shows its message, and any condition added before
                    ' this point stays in mFiltre.
                    xData = txtBuscaData.Text
                    ' With only a start date, the filter keeps entries dated on or after it.
                    mFiltre &= " AND AscData >=" & aSqlDate(txtBuscaData.Text, True)

                ElseIf Me.txtBuscaData.Text <> "" And Me.txtBuscaData1.Text <> "" Then

                    ' Both texts are converted first, so an invalid date in either box throws
                    ' before the range is checked or added.
                    Dim xData1 As Date = Me.txtBuscaData.Text
                    Dim xData2 As Date = Me.txtBuscaData1.Text

                    ' When comprovarDataFiMajor returns False, the method returns at once. The
                    ' cursor is restored here and the Finally still closes the connection. The
                    ' grid, the totals and mPrimeraCarregadaDgv stay as they were.
                    If Not comprovarDataFiMajor() Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' Both bounds of the range are inclusive.
                    mFiltre &= " AND AscData >= " & aSqlDate(txtBuscaData.Text, True) & " AND AscData <= " & aSqlDate(txtBuscaData1.Text, True)

                ElseIf Me.txtBuscaData.Text = "" And Me.txtBuscaData1.Text <> "" Then

                    ' An end date without a start date is only validated and reported. No date
                    ' condition is added.
                    Dim xData2 As Date = Me.txtBuscaData1.Text
                    MsgBox(Trad("Falta la data Inici{ES}Falta la fecha Inicio"), CType(vbOKOnly + vbExclamation, MsgBoxStyle))

                End If

            Catch ex As Exception
                ' Only the date and text filters are inside this Try. After the message, the
                ' account, centre and list filters are still applied.
                MsgBox(Trad("L'expressió no és una Data{ES}La expresión no es una Fecha"), CType(vbOKOnly + vbExclamation, MsgBoxStyle))
            End Try

            ' Buscar per un camp:

            If Me.txtBuscaCompte.Text <> "" Then
                ' No leading %, so this matches accounts that start with the typed text.
                mFiltre &= " AND ad.AsdCompte like '" & Replace(Me.txtBuscaCompte.Text, "'", "''") & "%'"
            End If

            ' Centre text is a contains match, unlike the prefix match used for accounts.
            If Me.txtBuscaCentre.Text <> "" Then
                mFiltre &= " AND ad.AsdCentreCost like '%" & Replace(Me.txtBuscaCentre.Text, "'", "''") & "%'"
            End If

            ' A typed partida code is turned into its ParId first, because the grid and totals
            ' queries filter on the id column, not on ParCodi.
            If Me.txtBuscaPartida.Text <> "" Then

                Dim msql As String

                ' No wildcards are added, so the text must match a ParCodi exactly unless the user
                ' types % themselves. ExecuteScalar returns the first column of the first row, so
                ' only one ParId is used when several codes match.
                msql = "SELECT ParId FROM Partides WHERE ParCodi LIKE'" & Replace(Me.txtBuscaPartida.Text, "'", "''") & "'"


                ' The command runs on the connection opened above. ExecuteScalar is called once
                ' for each of the two checks and once more to read the value.
                Dim mcmd0 As New OleDb.OleDbCommand(msql, pbConexió)
                ' ExecuteScalar returns Nothing when no row matches. That case shows the message
                ' and adds no condition.
                If Not IsDBNull(mcmd0.ExecuteScalar()) And Not IsNothing(mcmd0.ExecuteScalar()) Then

                    Dim ncodiPressupost = mcmd0.ExecuteScalar

                    ' The id is written without quotes, as a number. PrePParId is unqualified, and
                    ' in the grid and totals queries it resolves to the detail line's column.
                    mFiltre &= " AND PrePParId = " & ncodiPressupost

                Else
                    MsgBox(Trad("No s'ha trobat cap Partida que compleixi els requists de búsqueda{ES}No se ha encntrado ninguna Partida que cumpla los requisitos de búsqueda"), CType(vbOKOnly + vbExclamation, MsgBoxStyle))
                End If

            End If


            ' Same lookup as for partides, turning a typed PreCodi into a PreId.
            If Me.txtBuscaPressupost.Text <> "" Then

                Dim msql As String

                ' Exact PreCodi match unless % is typed. Only the first matching PreId is used.
                msql = "SELECT PreId FROM Pressupost WHERE PreCodi LIKE'" & Replace(Me.txtBuscaPressupost.Text, "'", "''") & "'"


                Dim mcmd0 As New OleDb.OleDbCommand(msql, pbConexió)
                If Not IsDBNull(mcmd0.ExecuteScalar()) And Not IsNothing(mcmd0.ExecuteScalar()) Then

                    ' The scalar is read into a String and then written into the SQL without
                    ' quotes.
                    Dim ncodiPressupost As String = mcmd0.ExecuteScalar

                    mFiltre &= " AND ad.PreId = " & ncodiPressupost

                Else
                    MsgBox(Trad("No s'ha trobat cap Pressupost que compleixi els requists de búsqueda{ES}No se ha encntrado ningún Presupuesto que cumpla los requisitos de búsqueda"), CType(vbOKOnly + vbExclamation, MsgBoxStyle))
                End If

            End If

            ' xCont is reused: first as the index in each detection loop, then as a 1-based count
            ' of the checked items already written.
            Dim xCont As Integer = 0

            Dim FiltraCompte As Boolean = False

            ' This first pass only detects whether any item is checked. If so, it marks the button
            ' and locks the free-text box.
            For xCont = 0 To chkListBoxComptes.Items.Count - 1

                ' The loop stops at the first checked index. FiltraCompte then decides whether the
                ' SQL loop below runs at all.
                If chkListBoxComptes.GetItemChecked(xCont) Then

                    FiltraCompte = True

                    ' resaltarImatge receives the image that was reset to the plain resource at
                    ' the top of this call, so it starts from that image and not from one already
                    ' highlighted.
                    Dim mybitmap = resaltarImatge(btnFiltratgeMúltipleCompte.Image)
                    btnFiltratgeMúltipleCompte.Image = mybitmap
                    ' The text box is locked while any item is checked. Text typed earlier stays
                    ' in it and was already added to mFiltre above.
                    txtBuscaCompte.ReadOnly = True

                    Exit For

                End If

            Next


            ' Reset so that the next loop counts checked items from 1.
            xCont = 0

            If FiltraCompte = True Then
                ' xPrimer turns True once the opening AND has been written, and every later item
                ' is joined with OR.
                Dim xPrimer = False
                ' CheckedItems lists items in index order, so when the empty entry at index 0 is
                ' checked it is the first item, and GetItemChecked(0) is true exactly for that
                ' item. Example with the empty entry, 6000001 and 6230000 checked: xCont 1 writes
                ' " AND (ad.AsdCompte IS NULL", xCont 2 writes " OR ad.AsdCompte = '6000001'", and
                ' xCont 3, equal to the count, writes the third term and closes the parenthesis.
                For Each CodiCompte In chkListBoxComptes.CheckedItems

                    xCont += 1


                    If xPrimer = False Then
                        ' With more than one checked item, the group opens a parenthesis so its OR
                        ' terms stay together against the AND conditions around them.
                        If chkListBoxComptes.CheckedItems.Count > 1 Then
                            If chkListBoxComptes.GetItemChecked(0) Then
                                mFiltre &= " AND (ad.AsdCompte IS NULL"
                                xPrimer = True
                            Else
                                mFiltre &= " AND (ad.AsdCompte = '" & CodiCompte & "'"
                                xPrimer = True
                            End If
                        Else
                            ' A single checked item needs no parenthesis. It becomes IS NULL for
                            ' the empty entry, or one equality otherwise.
                            If chkListBoxComptes.GetItemChecked(0) Then
                                mFiltre &= " AND ad.AsdCompte IS NULL"
                                xPrimer = True
                            Else
                                mFiltre &= " AND ad.AsdCompte = '" & CodiCompte & "'"
                                xPrimer = True
                            End If
                        End If
                    Else
                        ' The closing parenthesis goes on the item whose position equals the
                        ' number of checked items.
                        If chkListBoxComptes.CheckedItems.Count > 1 AndAlso chkListBoxComptes.CheckedItems.Count = xCont Then
                            mFiltre &= " OR ad.AsdCompte = '" & CodiCompte & "')"
                        Else
                            mFiltre &= " OR ad.AsdCompte = '" & CodiCompte & "'"
                        End If
                    End If


                Next
            End If


            ' Same detection pass for the centre list. Its codes are later written quoted as text,
            ' like accounts.
            xCont = 0
            Dim FiltraCentre As Boolean = False

            For xCont = 0 To chkListBoxCentre.Items.Count - 1

                If chkListBoxCentre.GetItemChecked(xCont) Then

                    FiltraCentre = True

                    Dim mybitmap = resaltarImatge(btnFiltratgeMúltipleCentre.Image)
                    btnFiltratgeMúltipleCentre.Image = mybitmap
                    txtBuscaCentre.ReadOnly = True

                    Exit For

                End If

            Next

            xCont = 0

            If FiltraCentre = True Then
                Dim xPrimer = False

                For Each CodiCentre In chkListBoxCentre.CheckedItems

                    xCont += 1


                    ' Same pattern as for accounts: index 0 becomes IS NULL, and a multi-item
                    ' group is wrapped in parentheses.
                    If xPrimer = False Then
                        If chkListBoxCentre.CheckedItems.Count > 1 Then
                            If chkListBoxCentre.GetItemChecked(0) Then
                                mFiltre &= " AND (ad.AsdCentreCost IS NULL"
                                xPrimer = True
                            Else
                                mFiltre &= " AND (ad.AsdCentreCost = '" & CodiCentre & "'"
                                xPrimer = True
                            End If
                        Else
                            If chkListBoxCentre.GetItemChecked(0) Then
                                mFiltre &= " AND ad.AsdCentreCost IS NULL"
                                xPrimer = True
                            Else
                                mFiltre &= " AND ad.AsdCentreCost = '" & CodiCentre & "'"
                                xPrimer = True
                            End If
                        End If
                    Else
                        If chkListBoxCentre.CheckedItems.Count > 1 AndAlso chkListBoxCentre.CheckedItems.Count = xCont Then
                            mFiltre &= " OR ad.AsdCentreCost = '" & CodiCentre & "')"
                        Else
                            mFiltre &= " OR ad.AsdCentreCost = '" & CodiCentre & "'"
                        End If
                    End If


                Next

            End If


            ' Same detection pass for partides. Its result decides whether the hidden id list is
            ' checked and read.
            xCont = 0
            Dim FiltraPartida As Boolean = False

            For xCont = 0 To chkListBoxPartides.Items.Count - 1

                If chkListBoxPartides.GetItemChecked(xCont) Then

                    FiltraPartida = True

                    Dim mybitmap = resaltarImatge(btnFiltratgeMúltiplePartida.Image)
                    btnFiltratgeMúltiplePartida.Image = mybitmap
                    txtBuscaPartida.ReadOnly = True

                    Exit For

                End If

            Next

            ' The partida filter works in two steps. Checks on the visible code list are copied
            ' onto the hidden id list, and the SQL is then built from the hidden ids.
            If FiltraPartida = True Then
                Dim checkedIndices As New List(Of Integer)

                ' Obtener la lista de elementos marcados en "Partides"
                For i As Integer = 0 To chkListBoxPartides.Items.Count - 1
                    If chkListBoxPartides.GetItemChecked(i) Then
                        checkedIndices.Add(i)
                    End If
                Next


                For Each index As Integer In checkedIndices
                    ' The visible list shows ParCodi and the hidden list holds ParId. The empty
                    ' entry at index 0 maps to index 0; any other code is looked up by value.
                    If index = 0 Then
                        chkListBoxPartidesInvisible.SetItemChecked(0, True)
                    Else
                        ' Every background row with this ParCodi and a ParId checks that id in the
                        ' hidden list. For example, code P01 on rows with ParId 7 checks the
                        ' hidden item "7". A code found with several ids checks all of them.
                        Dim xCodi As String = CStr(chkListBoxPartides.Items(index))
                        For Each xFila In pbTableBg.AsEnumerable().Where(Function(x) x.Field(Of String)("ParCodi") = xCodi AndAlso Not IsDBNull(x("ParId")))
                            Dim xPos As Integer = chkListBoxPartidesInvisible.Items.IndexOf(CStr(xFila("ParId")))
                            ' IndexOf gives -1 when the id is not in the hidden list, as for id 0,
                            ' which that list leaves out. Such rows add no check.
                            If xPos >= 0 Then chkListBoxPartidesInvisible.SetItemChecked(xPos, True)
                        Next
                    End If
                Next

                ' The count restarts for the hidden list's checked items.
                xCont = 0
                Dim xPrimer1 = False

                ' Hidden items are numeric ids and are written without quotes. Example with the
                ' empty entry and ids 7 and 9 checked: " AND (ad.PrePParId IS NULL Or ad.PrePParId
                ' = 0 ", then " OR ad.PrePParId = 7", then " OR ad.PrePParId = 9)".
                For Each CodiPartida In chkListBoxPartidesInvisible.CheckedItems

                    xCont += 1


                    If xPrimer1 = False Then
                        If chkListBoxPartidesInvisible.CheckedItems.Count > 1 Then
                            If chkListBoxPartidesInvisible.GetItemChecked(0) Then
                                ' The empty entry matches both Null and 0, and the parenthesis is
                                ' left open for the ids that follow.
                                mFiltre &= " AND (ad.PrePParId IS NULL Or ad.PrePParId = 0 "
                                xPrimer1 = True
                            Else
                                mFiltre &= " AND (ad.PrePParId = " & CodiPartida
                                xPrimer1 = True
                            End If
                        Else
                            If chkListBoxPartidesInvisible.GetItemChecked(0) Then
                                ' When the empty entry is the only check, its two tests get their
                                ' own parenthesis so the OR stays inside this condition.
                                mFiltre &= " AND (ad.PrePParId IS NULL Or ad.PrePParId = 0) "
                                xPrimer1 = True
                            Else
                                mFiltre &= " AND ad.PrePParId = " & CodiPartida
                                xPrimer1 = True
                            End If
                        End If
                    Else
                        ' The parenthesis is closed on the last checked item, when xCont reaches
                        ' the count.
                        If chkListBoxPartidesInvisible.CheckedItems.Count > 1 AndAlso chkListBoxPartidesInvisible.CheckedItems.Count = xCont Then
                            mFiltre &= " OR ad.PrePParId = " & CodiPartida & ")"
                        Else
                            mFiltre &= " OR ad.PrePParId = " & CodiPartida
                        End If
                    End If


                Next
            End If

            ' Detection pass for the pressupost list, done as for the other lists.
            xCont = 0
            Dim FiltraPressupost As Boolean = False

            For xCont = 0 To chkListBoxPressupost.Items.Count - 1

                If chkListBoxPressupost.GetItemChecked(xCont) Then

                    FiltraPressupost = True

                    Dim mybitmap = resaltarImatge(btnFiltratgeMúltiplePressupost.Image)
                    btnFiltratgeMúltiplePressupost.Image = mybitmap
                    txtBuscaPressupost.ReadOnly = True

                    Exit For

                End If

            Next

            xCont = 0

            ' Pressupost filtering follows the same two steps as partides, copying PreCodi checks
            ' onto PreId checks before the SQL is built.
            If FiltraPressupost = True Then
                Dim checkedIndices As New List(Of Integer)

                For i As Integer = 0 To chkListBoxPressupost.Items.Count - 1
                    If chkListBoxPressupost.GetItemChecked(i) Then
                        checkedIndices.Add(i)
                    End If
                Next


                For Each index As Integer In checkedIndices
                    ' The visible list shows PreCodi and the hidden list holds PreId, matched as
                    ' for partides: index 0 to index 0, any other code by value.
                    If index = 0 Then
                        chkListBoxPressupostInvisible.SetItemChecked(0, True)
                    Else
                        Dim xCodi As String = CStr(chkListBoxPressupost.Items(index))
                        ' Every row with this PreCodi and a PreId checks its id in the hidden
                        ' list. Ids missing from that list give -1 and are skipped.
                        For Each xFila In pbTableBg.AsEnumerable().Where(Function(x) x.Field(Of String)("PreCodi") = xCodi AndAlso Not IsDBNull(x("PreId")))
                            Dim xPos As Integer = chkListBoxPressupostInvisible.Items.IndexOf(CStr(xFila("PreId")))
                            If xPos >= 0 Then chkListBoxPressupostInvisible.SetItemChecked(xPos, True)
                        Next
                    End If
                Next

                xCont = 0
                Dim xPrimer1 = False

                For Each CodiPressupost In chkListBoxPressupostInvisible.CheckedItems

                    xCont += 1


                    ' The empty entry matches both a Null PreId and 0. Hidden items are numeric
                    ' ids and are written into the SQL without quotes.
                    If xPrimer1 = False Then
                        If chkListBoxPressupostInvisible.CheckedItems.Count > 1 Then
                            If chkListBoxPressupostInvisible.GetItemChecked(0) Then
                                mFiltre &= " AND (ad.PreId Is Null Or ad.PreId = 0 "
                                xPrimer1 = True
                            Else
                                mFiltre &= " AND (ad.PreId = " & CodiPressupost
                                xPrimer1 = True
                            End If
                        Else

                            If chkListBoxPressupostInvisible.GetItemChecked(0) Then
                                mFiltre &= " And (ad.PreId Is Null Or ad.PreId = 0)"
                                xPrimer1 = True
                            Else
                                mFiltre &= " AND ad.PreId = " & CodiPressupost
                                xPrimer1 = True
                            End If
                        End If
                    Else
                        ' Closes the group on the last checked id, as in the other lists.
                        If chkListBoxPressupostInvisible.CheckedItems.Count > 1 And chkListBoxPressupostInvisible.CheckedItems.Count = xCont Then
                            mFiltre &= " OR ad.PreId = " & CodiPressupost & ")"
                        Else
                            mFiltre &= " OR ad.PreId = " & CodiPressupost
                        End If
                    End If
                Next

            End If

            ' mSelectBg receives the filters only after the background table was filled from it,
            ' so the filter lists above are not narrowed by them.
            mSelectBg &= mFiltre
            ' The filters go after the fixed WHERE group of mSelect. Each one starts with AND, so
            ' the text stays valid whatever combination of filters is set.
            mSelect &= mFiltre

            ' The diari condition is added on every call, even with no filter, so the grid holds
            ' only lines of the active diari.
            mSelect &= " AND AscDiari = '" & LaActual.DiariActiuId & "'"

            mSelectBg &= " AND AscDiari = '" & LaActual.DiariActiuId & "'"


            ' Grouping collapses detail lines into one grid row per entry number, account, date,
            ' control, description and the other listed values. This text has to be the last thing
            ' appended, after every WHERE condition.
            mSelect &= "GROUP BY ac.AscNúmero, ad.AsdCompte, ac.AscData, ad.AsdControl, ad.AsdDescripció, ComDescripció, DadesCompte.ComNif, consulta_pagos.MaxAscData, consulta_pagos.MaxAsdCompte1, consulta_pagos.MaxAscNúmero, ac.AscDiari, ad.AsdIdCap, Expr1.SumaDeAsdImport, IIF(ad.AsdComentari IS NULL OR ad.AsdComentari = '', '', ad.AsdComentari) ORDER BY AscNúmero"


            ' The grid and totals load only with a filter or "load all". The else branch hides the
            ' total labels.
            If mFiltre <> "" Or chkCarregarTots.Checked Then


                ' The total labels are shown again, since an earlier call without filters may have
                ' hidden them.
                lblImportText.Visible = True
                lblImportImputatText.Visible = True
                lblTotal.Visible = True
                lblTotalImputat.Visible = True
                lblImportDesquadrat.Visible = True

                ' Ejecutar la consulta y crear la vista
                PbAdapt = New OleDb.OleDbDataAdapter(mSelect, pbConexió)
                ' PbTable is replaced on every load, so rows from an earlier load do not remain in
                ' the grid.
                PbTable = New DataTable
                PbAdapt.Fill(PbTable)
                Dim pbKeys(0) As DataColumn
                pbKeys(0) = PbTable.Columns("AsdIdDet")
                PbTable.PrimaryKey = pbKeys


                ' Sorting by entry number is the view's default order. The query's ORDER BY gives
                ' the same order.
                PbTable.DefaultView.Sort = "AscNúmero"

                ' BS_DGV sits between the table and both the grid and the navigator, so the two
                ' share the current position and the row count.
                BS_DGV.DataSource = PbTable
                ' Clearing the BindingSource filter lets every row of the new table show.
                BS_DGV.Filter = ""
                With BN_DGV
                    .BindingSource = BS_DGV
                End With
                dgv1.ReadOnly = True
                dgv1.DataSource = BS_DGV


                Dim xImportTotal As Double = 0.0
                Dim xImportTotalImputat As Double = 0.0

                ' Uses the same account prefixes and joins as mSelect, so that mFiltre's aliases
                ' resolve here too. The allocated total adds AsdImport as stored for the lines
                ' whose PreId is neither 0 nor Null.
                Dim msql1 = "Select SUM(IIF(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) As xImportTotal, SUM(IIf(PreId <> 0 And PreId Is Not Null, AsdImport, 0)) As xImportTotalImputat From (((AssentDet ad LEFT JOIN AssentCap As ac On ad.AsdIdCap = ac.AscIdCap) " &
           "           LEFT JOIN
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
                                )" &
                                " LEFT JOIN
                                    (
                                    SELECT
                                        ad25.AsdCompte,
                                        ad25.AsdIdCap,
                                        SUM(IIF(ad25.AsdDH = 'D', ad25.AsdImport, ad25.AsdImport * -1)) AS SumaDeAsdImport
                                    FROM
                                        AssentDet AS ad25
                                    GROUP BY
                                        ad25.AsdCompte,
                                        ad25.AsdIdCap
                                    ) AS Expr1
                                ON (Expr1.AsdCompte = ad.AsdCompte)
                                    AND (Expr1.AsdIdCap = ad.AsdIdCap)
                          ) WHERE(((Left([ad].[AsdCompte], 1)) ='6') Or ((Left([ad].[AsdCompte],2))='20') Or ((Left([ad].[AsdCompte],2))='21') Or ((Left([ad].[AsdCompte],2))='22') Or ((Left([ad].[AsdCompte],2))='23') OR (ad.AsdCompte ='5240000'))"

                ' The totals query receives the same filters and diari condition as the grid, so
                ' the totals cover the same detail lines before grouping. Its joins supply the ad,
                ' ac, DadesCompte and Expr1 aliases that the filter text refers to.
                msql1 &= mFiltre
                msql1 &= " AND AscDiari = '" & LaActual.DiariActiuId & "'"

                Dim pbAdapt2 As New OleDb.OleDbDataAdapter(msql1, pbConexió)
                Dim pbTable2 As New DataTable
                pbAdapt2.Fill(pbTable2)

                ' An aggregate without GROUP BY returns exactly one row. Its sums are Null when no
                ' line matches the filter.
                If pbTable2.Rows.Count = 1 Then

                    Dim row = pbTable2.Rows(0)

                    ' The "#,0.00" format gives group separators and two decimals in the current
                    ' culture. For example, 1234.5 shows as 1,234.50 under an English culture.
                    lblTotal.Text = Format(NullToZero(row("xImportTotal")), "#,0.00")

                    ' The allocated total adds AsdImport without the sign taken from AsdDH, unlike
                    ' xImportTotal.
                    lblTotalImputat.Text = Format(NullToZero(row("xImportTotalImputat")), "#,0.00")


                    ' Rounding to 2 decimals keeps Double residue from showing as an imbalance.
                    ' For example, 0.1 + 0.2 - 0.3 leaves about 5.6E-17, which rounds to 0.
                    If Math.Round(NullToZero(row("xImportTotal")) - NullToZero(row("xImportTotalImputat")), 2) <> 0 Then

                        ' The label shows the rounded gap between the signed total and the
                        ' allocated total. For example, 1,500.00 against 1,200.00 shows 300.00.
                        lblImportDesquadrat.Text = Trad(1330.08, "import desquadrat") & "   " & Format(Math.Round(NullToZero(row("xImportTotal")) - NullToZero(row("xImportTotalImputat")), 2), "#,0.00")

                        Trad(1350.162, "L'últim assentament (#) és buit. Voleu utilitzar-lo com a nou assentament ?")

                        lblImportDesquadrat.Visible = True

                    Else

                        ' With no gap, the label is hidden and keeps only its base text.
                        lblImportDesquadrat.Text = Trad(1330.08)
                        lblImportDesquadrat.Visible = False

                    End If

                End If

                ' Loading is finished, so the progress label is hidden.
                lblProcésEnCurs.Visible = False

                ' These settings are applied again on every load. AllowUserToAddRows False also
                ' removes the blank new-row line at the bottom of the grid.
                With dgv1
                    .ReadOnly = True

                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .RowHeadersWidth = 25
                    .EnableHeadersVisualStyles = False
                    .ColumnHeadersVisible = True

                    .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                End With
                ' xi starts at -1 so that the first column gets DisplayIndex 0 and each later
                ' block takes the next position.
                Dim xi As Integer = -1

                ' Layout is applied only when the background query found lines. Columns appear in
                ' the order of the increasing DisplayIndex.
                If pbTableBg.Rows.Count > 0 Then

                    ' Each block looks up its column by name. The name must exist in mSelect's
                    ' result, otherwise Columns returns Nothing, the With block throws, and the
                    ' outer Catch shows the error.
                    With dgv1.Columns("AscNúmero")
                        xi += 1
                        .DisplayIndex = xi
                        .Width = 40
                        .HeaderText = "Número"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                    End With

                    With dgv1.Columns("AscData")
                        xi += 1
                        .DisplayIndex = xi
                        .Width = 80
                        .HeaderText = Trad("Data{ES}Fecha")
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                    End With

                    With dgv1.Columns("AsdCompte")
                        xi += 1
                        .DisplayIndex = xi
                        .Width = 80
                        .HeaderText = Trad("Compte{ES}Cuenta")
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With

                    With dgv1.Columns("AsdDescripció")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Descripció Assentament{ES}Descripción Asentamiento")
                        .Width = 200
                        .ReadOnly = False
                    End With

                    With dgv1.Columns("AsdComentari")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Comentari{ES}Comentario")
                        .Width = 120
                        .ReadOnly = False
                    End With

                    With dgv1.Columns("AsdControl")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = "Ctrl"
                        .Width = 60
                        .ReadOnly = False
                    End With

                    With dgv1.Columns("AsdRefDocument")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Ref.Document{ES}Ref.Documento")
                        .Width = 120
                        .ReadOnly = False
                    End With

                    ' SumaDeAsdImport comes from the Expr1 derived table: the signed sum of all
                    ' lines with the row's account and header. For example, lines D 100 and H 30
                    ' on one account of one entry give 70.
                    With dgv1.Columns("SumaDeAsdImport")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Import Assentaments{ES}Importe Asentamientos")
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "#,0.00"
                        .Width = 100
                        .ReadOnly = False
                    End With

                    ' Diferencia is that sum minus the signed sum of the lines with the same
                    ' account, header and control that carry a PreId other than 0. With 70 in
                    ' total and 50 allocated it shows 20. With no allocated line, the subtraction
                    ' has a Null operand and the cell is empty.
                    With dgv1.Columns("Diferencia")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Diferencia")
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "#,0.00"
                        .Width = 100
                        .ReadOnly = False
                    End With

                    ' The Expr1 column is the allocated part itself: the signed sum of the lines
                    ' with this account, header and control whose PreId is neither 0 nor Null.
                    With dgv1.Columns("Expr1")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Import imputat{ES}Importe imputado")
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "#,0.00"
                        .Width = 65
                        .ReadOnly = False
                    End With

                    ' Expr2 is the allocated share as a percentage. It divides the signed sum of
                    ' this account and header's lines with a PreId other than 0 by the signed sum
                    ' of all their lines, then multiplies by 100; a total of 0 or Null gives 0
                    ' instead. For example, 50 of 70 gives 71.428..., shown as 71.43. Unlike the
                    ' Expr1 column, this share does not restrict the allocated lines by control.
                    With dgv1.Columns("Expr2")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = "%"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "0.00"
                        .Width = 65
                        .ReadOnly = False
                    End With

                    ' ComDescripció is the description of one account starting with 40 or 41 in
                    ' the same entry and control, taken from DadesCompte. When there is none, the
                    ' line's own account description is used instead.
                    With dgv1.Columns("ComDescripció")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Descripció Compte/Proveïdor{ES}Descripción Cuenta/Proveedor")
                        .Width = 200
                        .ReadOnly = False
                    End With


                    ' ComNif is read from the same kind of 40 or 41 line as the description, so it
                    ' is empty when the entry and control have no such line.
                    With dgv1.Columns("ComNif")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Proveïdor{ES}Proveedor")
                        .Width = 90
                        .ReadOnly = False
                    End With

                    ' Payment data come from consulta_pagos, which has one row per AsdControl. For
                    ' every line with that control, it joins the date text, account, diari with
                    ' entry number, and control into one text with &&&, %%% and $$$ between the
                    ' parts. It keeps the MAX of these texts, which compares the whole text
                    ' starting with the year/month/day date, and splits the chosen text back at
                    ' the markers. Accounts starting with 640 or 642 get blank payment columns.
                    With dgv1.Columns("MaxAscData")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Data Pagament{ES}Fecha Pago")
                        .Width = 90
                        .ReadOnly = False
                    End With

                    ' MaxAsdCompte1 prefixes the paying account according to its first digits: 464
                    ' gives 'TARJETA, ', 570 gives 'CAJA, ', 40 or 41 gives 'BANCO, ', and any
                    ' other account gives an empty text.
                    With dgv1.Columns("MaxAsdCompte1")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Compte Pagament{ES}Cuenta Pago")
                        .Width = 100
                        .ReadOnly = False
                    End With
                    ' MaxAscNúmero holds the diari and entry number of the chosen line, separated
                    ' by a space, taken from between the %%% and $$$ markers.
                    With dgv1.Columns("MaxAscNúmero")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Assentament Pagament{ES}Asiento Pago")
                        .Width = 60
                        .ReadOnly = False
                    End With

                    With dgv1.Columns("AscDiari")
                        xi += 1
                        .DisplayIndex = xi
                        .HeaderText = Trad("Diari{ES}Diario")
                        .Width = 80
                        .ReadOnly = False
                    End With

                    ' The header id stays in the row as a hidden column.
                    With dgv1.Columns("AsdIdCap")
                        xi += 1
                        .DisplayIndex = xi
                        .Visible = False
                        .ReadOnly = False
                    End With
                End If

            Else

                ' Without a filter or load-all, the totals are hidden. The grid itself is emptied
                ' after the flag update below.
                lblTotal.Visible = False
                lblTotalImputat.Visible = False
                lblImportDesquadrat.Visible = False
                lblImportText.Visible = False
                lblImportImputatText.Visible = False

            End If

            ' This is set False after every completed load. From then on, each call rebuilds
            ' mSelect near the top and starts by showing the loading text.
            mPrimeraCarregadaDgv = False

            ' DataSource is unset before Rows.Clear, because a DataGridView refuses Rows.Clear
            ' while it is bound.
            If mFiltre = "" And Not chkCarregarTots.Checked Then
                dgv1.DataSource = Nothing
                dgv1.Rows.Clear()
                lblProcésEnCurs.Text = Trad("Esperant un filtratge...{ES}Esperando un filtraje...") & "  " & LaActual.DiariActiuId
                ' In this branch BS_DGV still holds the earlier table, so the navigator's count is
                ' set to 0 by hand.
                BindingNavigatorCountItem.Text = "0"
                lblTotal.Text = ""
                lblTotalImputat.Text = ""
                lblImportDesquadrat.Text = ""
            End If

            ' Normal end: the cursor is restored before the Finally block closes the connection.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Reports the form and method name with the message. Any exception from the queries or
            ' the grid ends up here.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, CType(vbOKOnly + vbExclamation, MsgBoxStyle))
            ' The progress label is hidden so that a failed load does not leave the loading text
            ' on screen.
            lblProcésEnCurs.Visible = False
            Me.Cursor = Cursors.Default
        Finally
            ' Runs after every path, including the Exit Sub in the date check and the outer Catch.
            ' The test skips Close when the field holds no connection object.
            If pbConexió IsNot Nothing Then pbConexió.Close()
        End Try

    End Sub

#End Region

End Class
