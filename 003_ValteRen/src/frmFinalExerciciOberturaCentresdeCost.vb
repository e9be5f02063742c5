Imports System.Data.OleDb

Public Class frmFinalExerciciOberturaCentresdeCost

    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Option labels for the transfer type, indexes 0 to 4 used; the leading digit of each label is
    ''' what btnAcceptar_Click reads back from the grid to decide what to post.
    ''' </summary>
    Private mOpció(5) As String
    Private wHiHaComptesdeBalançAmbCostos As Boolean
    'Gestió BD
    Private mCmd As OleDbCommand
    Private mSql As String
    ''' <summary>
    ''' Both connections are opened by this form and closed on FormClosing; mConnVella stays open
    ''' after Load because btnAcceptar_Click reuses it for reading the current company.
    ''' </summary>
    Private mConnVella As New OleDbConnection
    Private mConnNova As New OleDbConnection


    Private Sub comboTots_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboTots.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Saves the window geometry and closes whichever connection is still open, so a form closed
    ''' without running the transfer does not leave the Load connection hanging.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mConnVella.State <> ConnectionState.Closed Then
                mConnVella.Close()
                mConnVella.Dispose()
            End If

            If mConnNova.State <> ConnectionState.Closed Then
                mConnNova.Close()
                mConnNova.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            mPrimeraActivació = True

            ' Restores the saved position and size, capped with the screen limits pbYmax and
            ' pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Each control with a Tag gets its caption translated through Trad.
            For Each c As Object In Me.Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
            Next

            ' Codes are compared as text, so "< '6'" keeps accounts whose code starts with 1 to 5,
            ' the balance groups; a nonzero count of such accounts flagged with cost centres
            ' enables options 4 and 5 further down.
            mSql = "Select Count(ComCodi) as xQuants From Comptes Where ComCostos = True and ComCodi < '6'"
            mConnVella = New OleDbConnection(LaActual.CadenaConnexió)
            mConnVella.Open()
            mCmd = New OleDbCommand(mSql, mConnVella)
            wHiHaComptesdeBalançAmbCostos = NullToZero(mCmd.ExecuteScalar) <> 0

            ' Options 1 to 3 are always offered; the last two are added only when the count above
            ' found balance accounts with cost centres.
            mOpció(0) = "1) " & Trad(4412.001, "No traspassar", False)
            mOpció(1) = "2) " & Trad(4412.002, "Traspassar amb saldo=0", False)
            mOpció(2) = "3) " & Trad(4412.003, "Traspassar el saldo dels comptes d'explotació (6,7)", False)
            comboTots.Items.Add(mOpció(0))
            comboTots.Items.Add(mOpció(1))
            comboTots.Items.Add(mOpció(2))

            If wHiHaComptesdeBalançAmbCostos = True Then
                mOpció(3) = "4) " & Trad(4412.004, "Traspassar el saldo dels comptes de balanç (1,2,3,4,5)", False)
                mOpció(4) = "5) " & Trad(4412.005, "Traspassar el saldo de tots els comptes", False)
                comboTots.Items.Add(mOpció(3))
                comboTots.Items.Add(mOpció(4))
            End If

            ' Starts the bulk selector on option 1.
            comboTots.Text = mOpció(0)

            ' Must run after comboTots is filled, because the grid's combo column copies its items
            ' from comboTots at this point.
            zConfigurarDgv1()

            ' Lists only centres whose code length equals the operating centre length, showing
            ' debit minus credit of field 13 as the balance, each row defaulting to option 2; the
            ' default value must be one of the combo column's items or the grid rejects it.
            mSql = "Select * from Centres Where Len(CenCodi)=" & LaActual.LongitudCentreCostOperatiu & " Order by CenCodi"
            Dim adapter = New OleDb.OleDbDataAdapter(mSql, mConnVella)
            Dim dt = New DataTable()
            adapter.Fill(dt)
            For Each rDr As DataRow In dt.Rows
                dgv1.Rows.Add(rDr("CenCodi") & "",
                                rDr("CenDescripció") & "",
                                NullToZero(rDr("CenDeure13")) - NullToZero(rDr("CenHaver13")),
                                mOpció(1))
            Next

            dgv1.AutoResizeColumns()
            ' Column 3 is the combo column appended after the three text columns.
            dgv1.Columns(3).Width = 300

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the option shown in comboTots to every selected grid row after a Yes/No
    ''' confirmation; with no rows selected it only warns.
    ''' </summary>
    Private Sub btnTots_Click(sender As Object, e As EventArgs) Handles btnTots.Click
        Try
            Dim z As String
            Dim xRnr As Integer
            xRnr = dgv1.SelectedRows.Count
            If xRnr = 0 Then
                z = Trad("No hi ha cap centre de cost seleccionat{ES}No hay ningún centro de coste seleccionado", "", False)
                MsgBox(z, MsgBoxStyle.Exclamation)
                Return
            Else
                z = Trad("Voleu assignar els # centres seleccionats al tipus de traspàs :{ES}Desea Asignar los # centros seleccionados al tipo de traspaso :", "", False)
                ' The # placeholder in the translated text is replaced by the number of selected
                ' rows, and the chosen option is shown on a new line.
                z = Replace(z, "#", xRnr) & fCR(1) & comboTots.Text
                If MsgBox(z, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    For Each r As DataGridViewRow In dgv1.SelectedRows
                        r.Cells("Tipus").Value = comboTots.Text
                    Next
                End If

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid as three text columns, centre, description and balance, plus a combo column
    ''' named Tipus whose items mirror comboTots.
    ''' </summary>
    Private Sub zConfigurarDgv1()

        Try

            dgv1.Rows.Clear()

            With dgv1
                ' Setting ColumnCount to 3 creates the three text columns at indexes 0 to 2; the
                ' combo column added below becomes index 3.
                .ColumnCount = 3
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18
            End With

            Dim wColumna As DataGridViewColumn

            wColumna = dgv1.Columns(0)
            With wColumna
                .Name = "Centre"
                .HeaderText = Trad(13, "Centre", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            wColumna = dgv1.Columns(1)
            With wColumna
                .Name = "Descripció"
                .HeaderText = Trad(10, "Descripció", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With

            wColumna = dgv1.Columns(2)
            With wColumna
                .Name = "Saldo"
                .HeaderText = Trad(25, "Saldo", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .ReadOnly = False
            End With

            Dim wColumnaC As New DataGridViewComboBoxColumn
            With wColumnaC
                .Name = "Tipus"
                .HeaderText = Trad(4412, "Tipus de traspàs", False)
                For Each wItem In comboTots.Items
                    .Items.Add(wItem)
                Next
            End With
            dgv1.Columns.Add(wColumnaC)

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    ''' <summary>
    ''' Runs the opening: asks for a counterpart centre when any row moves balances, collects budget
    ''' choices, queries centre-plus-account totals from the current company, makes sure each needed
    ''' centre exists in the new company and posts opening entries of type O, pairing each amount
    ''' with a line on the counterpart centre.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try

            Dim xC As String
            Dim xAsNo As Double
            Dim xlin As Double
            Dim wccActiu As String
            Dim wccTipus As String
            Dim wccActual As String
            Dim wcc As String
            Dim xParId As Long
            Dim xPreId As Long
            Dim wCompte As String
            Dim wCentre As String
            Dim wVo As Double
            Dim wTotal As Double
            Dim wCCContraPartida As String
            Dim wHiHaContraPartida As Boolean
            Dim wAsCap As clsGwAssentCap
            Dim wAsDet As clsGwAssentDet
            Dim wcCtrActual As clsGwCentreCost
            Dim wccTraspàs As clsGwCentreCost
            Dim wCompte1 As clsGwCompte
            Dim wFrm As frmFinalExerciciOberturaPressuposts
            Dim wllistaPreId As List(Of Int32)
            Dim wllistaParId As List(Of Int32)
            Dim wllistaParIdVell As List(Of Int32)
            Dim adapter As System.Data.OleDb.OleDbDataAdapter
            Dim xDt As DataTable
            Dim wSql As String
            Dim wSql1 As String
            Dim wwSql As String
            Dim wPrimerFiltre As Boolean
            Dim wQuantFiltres As Integer
            Dim wQuantReq As Integer
            Dim wQuantFets As Long
            Dim wPercentatge As Long

            wHiHaContraPartida = False
            wCCContraPartida = ""
            For Each rdr In dgv1.Rows
                ' Only options 3, 4 and 5 move balances, so a counterpart centre is needed as soon
                ' as one row's option digit is above "2"; options 1 and 2 post nothing.
                If Microsoft.VisualBasic.Left(rdr.Cells("Tipus").value, 1) > "2" Then
                    wHiHaContraPartida = True
                    Exit For
                End If
            Next

            wAsCap = New clsGwAssentCap
            wAsDet = New clsGwAssentDet
            wcCtrActual = New clsGwCentreCost
            wccTraspàs = New clsGwCentreCost
            wCompte1 = New clsGwCompte

            If wHiHaContraPartida Then
                ' Cancelling the prompt or choosing no centre leaves wCCContraPartida empty, and
                ' the whole process stops before anything is written.
                If MsgBox(Trad(4414, "Ara, escolliu el Centre de Cost que actuarà de contrapartida a l'Obertura.", False), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    wCCContraPartida = TriaCentre("")
                End If
                If wCCContraPartida = "" Then
                    MsgBox(Trad(4415, "Sense Contrapartida, no es poden traspassar Saldos", False))
                    Return
                End If

                ' Hidden so the transfer cannot be started twice while it runs.
                btnAcceptar.Visible = False

                wAsCap.ClsComptabilitat = LaNova
                ' Reserves the next entry number in the new company; xlin = 1 marks that no header
                ' has been created yet for that number.
                wAsCap.BuscarNouAscNúmero("", False, Nothing)
                xAsNo = wAsCap.AscNúmero
                xlin = 1
                Me.Refresh()
            Else
                wCCContraPartida = ""
            End If

            ' The budget dialog supplies three lists: the selected budget ids, and two parallel
            ' lists mapping old budget-item ids to new ones; the query below filters on the first
            ' list.
            wFrm = New frmFinalExerciciOberturaPressuposts
            wFrm.ShowDialog()
            wllistaPreId = New List(Of Int32)
            wllistaParId = New List(Of Int32)
            wllistaPreId = wFrm.mllistaPreId
            wllistaParId = wFrm.mLlistaParId
            wllistaParIdVell = wFrm.mLlistaParIdVell
            wFrm.Close()
            wFrm.Dispose()

            ' Connection to the new company, used for loading and creating centres; closed once
            ' every row is processed.
            mConnNova = New OleDbConnection(LaNova.CadenaConnexió)
            mConnNova.Open()

            xDt = New DataTable

            wSql1 = ""

            ' Sums each centre-plus-account code's debits and credits per budget and budget item;
            ' the key is cost centre concatenated with account, matched against Centres.CenCodi,
            ' and the left join keeps centres without movements with nulls turned into 0.
            wSql = "select c2.CenCodi, c2.CenDescripció," _
                  & "iif(sum(c2.CenDeure12) IS Null, 0, sum(c2.CenDeure12)) as CenDeure12," _
                  & "IIf(Sum(c2.CenHaver12) Is Null, 0, Sum(c2.CenHaver12)) AS CenHaver12," _
                  & " c2.preid, c2.PrePParId" _
                  & " from (" _
                  & " SELECT c.CenCodi, c.CenDescripció, ad1.CenDeure12, ad1.CenHaver12, ad1.preid, ad1.PrePParId" _
                  & " FROM Centres AS c" _
                  & " left join" _
                  & " (select  ad.asdcentrecost+ad.asdcompte as cencodi,  Sum(IIf(ad.AsdDH='D',ad.AsdImport,0)) as CenDeure12, Sum(IIf(ad.AsdDH='H',ad.AsdImport,0)) as CenHaver12, ad.preid, ad.PrePParId" _
                  & " from" _
                  & " AssentDet AS ad" _
                  & " left join AssentCap ac ON ad.AsdIdCap = ac.AscIdCap"

            wPrimerFiltre = False
            wQuantFiltres = 0

            If wllistaPreId.Count > 0 Then
                For Each wPreId In wllistaPreId
                    wQuantFiltres += 1
                    If Not wPrimerFiltre Then
                        If wllistaPreId.Count > 0 Then
                            ' Trace for budgets {7, 9}: the first pass writes "WHERE (ad.Preid in
                            ' ( 7" and then ", 7", the second appends ", 9))", giving "in ( 7, 7,
                            ' 9))"; a single id {7} gives "in ( 7, 7))".
                            wSql1 = wSql1 & " WHERE (ad.Preid in ( " & wPreId
                            wPrimerFiltre = True
                        End If
                    End If
                    If wllistaPreId.Count > 0 AndAlso wllistaPreId.Count = wQuantFiltres Then
                        wSql1 = wSql1 & ", " & wPreId & "))"
                    Else
                        wSql1 = wSql1 & ", " & wPreId
                    End If
                Next

                wPrimerFiltre = False
                wQuantFiltres = 0

                ' Entries of type T and R are left out, headerless lines are kept, and only lines
                ' that carry a cost centre count.
                wSql1 = wSql1 & " AND ((ac.AscTipus <> 'T' AND ac.AscTipus <> 'R' ) or (ac.AscTipus IS NULL)) and (ad.asdcentrecost is not null) and ad.asdcentrecost<>''"
            Else
                wSql1 = wSql1 & " WHERE ((ac.AscTipus <> 'T' AND ac.AscTipus <> 'R' ) or (ac.AscTipus IS NULL)) and (ad.asdcentrecost is not null) and ad.asdcentrecost<>''"
            End If

            wSql = wSql & wSql1

            ' First half of the union: movements belonging to the chosen budgets, kept apart per
            ' budget id and budget item.
            wSql = wSql & " GROUP BY ad.asdcentrecost+ad.asdcompte, ad.preid, ad.PrePParId ) as ad1 on c.cencodi=ad1.cencodi "

            wSql1 = ""

            ' Second half: every other movement, summed per centre-plus-account with budget and
            ' budget item returned as null.
            wSql = wSql & " union all 
                            SELECT c.CenCodi, c.CenDescripció, ad1.CenDeure12, ad1.CenHaver12, null  as preid,  null as PrePParId
                            FROM Centres AS c 
                            left join 
                            (select  ad.asdcentrecost+ad.asdcompte as cencodi, Sum(IIf(ad.AsdDH='D',ad.AsdImport,0)) as CenDeure12,  Sum(IIf(ad.AsdDH='H',ad.AsdImport,0)) as CenHaver12   
                            from  
                            AssentDet AS ad 
                            left join AssentCap ac ON ad.AsdIdCap = ac.AscIdCap"


            wPrimerFiltre = False
            wQuantFiltres = 0

            ' Keeps lines with no budget, or, when budgets were chosen, lines whose budget is
            ' outside that list, so the two halves of the union do not count the same line twice.
            wSql1 = wSql1 & " WHERE ((ad.PreId IS null )"

            If wllistaPreId.Count > 0 Then
                For Each wPreId In wllistaPreId
                    wQuantFiltres += 1
                    If Not wPrimerFiltre Then
                        If wllistaPreId.Count > 0 Then
                            wSql1 = wSql1 & " OR (ad.Preid not in ( " & wPreId
                            wPrimerFiltre = True
                        End If
                    End If
                    If wllistaPreId.Count > 0 AndAlso wllistaPreId.Count = wQuantFiltres Then
                        wSql1 = wSql1 & ", " & wPreId & "))"
                    Else
                        wSql1 = wSql1 & ", " & wPreId
                    End If
                Next

                wSql1 = wSql1 & ")"

                wPrimerFiltre = False
                wQuantFiltres = 0

                wSql1 = wSql1 & " AND ((ac.AscTipus <> 'T' AND ac.AscTipus <> 'R' ) or (ac.AscTipus IS NULL)) and (ad.asdcentrecost is not null) and ad.asdcentrecost<>''"
            Else
                wSql1 = wSql1 & ")"
                wSql1 = wSql1 & " AND ((ac.AscTipus <> 'T' AND ac.AscTipus <> 'R' ) or (ac.AscTipus IS NULL)) and (ad.asdcentrecost is not null) and ad.asdcentrecost<>''"
            End If

            wSql = wSql & wSql1

            wSql1 = ""

            ' The outer query regroups both halves by code, description, budget and budget item,
            ' ordered by code.
            wSql = wSql & " GROUP BY ad.asdcentrecost+ad.asdcompte) as ad1 on c.cencodi=ad1.cencodi

                            ) as c2 
                            group by c2.CenCodi, c2.CenDescripció, c2.preid, c2.PrePParId Order BY c2.CenCodi"

            ' The movements are read through mConnVella, so the totals come from the current
            ' company.
            adapter = New OleDb.OleDbDataAdapter(wSql, mConnVella)
            adapter.Fill(xDt)

            lblBarraProgrés.Visible = True
            lblValorActual.Visible = True

            wQuantFets = 0
            For Each rdr As DataGridViewRow In dgv1.Rows
                dgv1.CurrentCell = rdr.Cells("Centre")
                wcc = rdr.Cells("Centre").Value
                wccTipus = Microsoft.VisualBasic.Left(rdr.Cells("Tipus").Value, 1)

                lblValorActual.Text = wcc
                lblValorActual.Refresh()
                wQuantFets += 1
                ' Progress is drawn as 25 characters; with 10 rows and 4 done, Int(25 * 4 / 10) =
                ' 10 blocks, padded with dots and cut to 25.
                wPercentatge = Int((25 * wQuantFets) / dgv1.Rows.Count)
                lblBarraProgrés.Text = Microsoft.VisualBasic.Left(StrDup(CInt(wPercentatge), "█") & StrDup(25, "·"), 25)
                lblBarraProgrés.Refresh()

                ' And groups before Or here, so rows of types 2 to 5 always pass, and type 1
                ' passes only for the counterpart centre itself.
                If wccTipus = "5" Or wccTipus = "4" Or wccTipus = "3" Or wccTipus = "2" Or wccTipus = "1" And wcc = wCCContraPartida And Len(wCCContraPartida) > 0 Then
                    ' For each configured level length, the prefix of the centre code at that
                    ' length is looked up in the new company; a missing one is created there with
                    ' the description taken from the current company.
                    For z As Integer = 0 To LaActual.NivellsCostosCentresQuants - 1
                        wcc = Microsoft.VisualBasic.Left(rdr.Cells("Centre").Value, LaActual.NivellsCostosCentres(z))
                        wcCtrActual.Carregar(LaNova, wcc, mConnNova)
                        If wcCtrActual.CenCodi = "" Then
                            wccTraspàs.Carregar(LaActual, wcc, mConnVella)
                            wcCtrActual.CenCodi = wcc
                            wcCtrActual.CenDescripció = wccTraspàs.CenDescripció
                            wcCtrActual.Crear(mConnNova)
                        End If
                    Next
                End If

                ' wccTipus is a one-character string compared with the number 2, so only options
                ' 3, 4 and 5 reach the posting code.
                If wccTipus > 2 Then
                    wccActual = rdr.Cells("Centre").Value
                    wccTraspàs.Carregar(LaActual, wccActual, mConnVella)
                    ' A centre missing from the current company is reported and its row is
                    ' skipped.
                    If wccTraspàs.CenCodi <> wccActual Then
                        MsgBox("Falta C.C.:" & wccActual)
                    Else
                        Dim rows() As DataRow
                        ' Picks the query rows whose code starts with wcc and is longer than it,
                        ' which are the centre-plus-account totals under that centre.
                        rows = xDt.Select("CenCodi Like '" & wcc & "%' And Len(CenCodi) > " & Len(wcc))

                        For Each wr As DataRow In rows

                            wcc = wr("CenCodi") & ""

                            xPreId = NullToZero(wr("PreId"))
                            xParId = NullToZero(wr("PrePParId"))
                            ' Maps the old budget item to the new one through the two parallel
                            ' lists, for example old {10, 11} with new {50, 51} turns 11 into 51;
                            ' an id not found becomes 0.
                            xParId = If(wllistaParIdVell.Contains(xParId), wllistaParId(wllistaParIdVell.IndexOf(xParId)), 0)

                            ' The account is the part of the code after the operating centre
                            ' length, and wCentre is its first digit, the account group.
                            wCompte = Mid(wcc, LaActual.LongitudCentreCostOperatiu + 1, 9)
                            wCentre = Mid(wcc, LaActual.LongitudCentreCostOperatiu + 1, 1)

                            wCompte1.Carregar(LaActual, wCompte, mConnVella)

                            If wCompte1.ComÉsOperatiu Then
                                ' Net balance of the year, debit minus credit, rounded to cents.
                                wVo = Math.Round(wr("CenDeure12") - wr("CenHaver12"), 2)

                                ' Option 5 posts every nonzero balance, option 3 only account
                                ' groups 6 and up, option 4 only groups below 6; And groups before
                                ' Or, so each group test belongs to its own option.
                                If wVo <> 0 And (wccTipus = "5" Or wccTipus = "3" And wCentre >= "6" Or wccTipus = "4" And wCentre < "6") Then

                                    wTotal += wVo

                                    ' A header is created only when the line counter is back at 1,
                                    ' at the start or after an entry has filled up.
                                    If xlin = 1 Then
                                        With wAsCap
                                            .Buidar()
                                            .ClsComptabilitat = LaNova
                                            .AscNúmero = xAsNo
                                            .AscData = LaNova.DataInici
                                            .AscTipus = "O"
                                            .AscDescripció = Trad(4400.002, "Obertura Cent.Cost.", False)
                                            .CrearNouAssentCap()
                                        End With
                                    End If

                                    With wAsDet
                                        .AsdIdDet = 0
                                        .AsdIdCap = wAsCap.AscIdCap
                                        .AsdLínia = xlin
                                        .AsdCompte = wCompte
                                        .AsdCentreCost = wccActual
                                        ' A negative balance goes to the credit side with its
                                        ' absolute value, for example -125.40 is posted as H
                                        ' 125.40.
                                        .AsdDH = IIf(wVo < 0, "H", "D")
                                        .AsdDescripció = Trad(4400.002, "Obertura Cent.Cost.", False)
                                        .AsdImport = Math.Round(Math.Abs(CDbl(wVo)), 2)
                                        .PreId = xPreId
                                        .PrePParId = xParId
                                        .clsAssentCap = wAsCap
                                        .CrearNouAssentDet(Nothing)
                                    End With

                                    If xlin > 9998 Then
                                        xAsNo += 1
                                        xlin = 1
                                    Else
                                        xlin += 1
                                    End If

                                    If xlin = 1 Then
                                        With wAsCap
                                            .Buidar()
                                            .ClsComptabilitat = LaNova
                                            .AscNúmero = xAsNo
                                            .AscData = LaNova.DataInici
                                            .AscTipus = "O"
                                            .AscDescripció = Trad(4400.002, "Obertura Cent.Cost.", False)
                                            .CrearNouAssentCap()
                                        End With
                                    End If

                                    With wAsDet
                                        .AsdIdDet = 0
                                        .AsdIdCap = wAsCap.AscIdCap
                                        .AsdLínia = xlin
                                        .AsdCompte = wCompte
                                        ' Second line of the pair, same account, side and budget
                                        ' data, but on the counterpart centre and with a negated
                                        ' amount.
                                        .AsdCentreCost = wCCContraPartida
                                        .AsdDH = IIf(wVo < 0, "H", "D")
                                        .AsdDescripció = Trad(4400.002, "Obertura Cent.Cost.", False)
                                        .AsdImport = Math.Round(-Math.Abs(CDbl(wVo)), 2)
                                        .PreId = xPreId
                                        .PrePParId = xParId
                                        .clsAssentCap = wAsCap
                                        .CrearNouAssentDet(Nothing)
                                    End With

                                    If xlin > 9998 Then
                                        xAsNo += 1
                                        xlin = 1
                                    Else
                                        xlin += 1
                                    End If

                                End If
                            End If

                        Next
                    End If

                End If
            Next

            wTotal = Math.Round(wTotal, 2)


            mConnNova.Close()

            ' Closing the form also saves its geometry and closes mConnVella through
            ' Me_FormClosing.
            Me.Close()

        Catch ex As Exception
            MsgBox(Me.Name & " " & Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
