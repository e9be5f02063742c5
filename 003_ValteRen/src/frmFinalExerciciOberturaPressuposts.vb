''' <summary>
''' Copies the budgets selected in a grid from the current accounting database into the new one,
''' together with their cost centres and budget lines. On load it opens a read-only connection to
''' the current database and lists every budget with its planned total, its posted total and the
''' difference between them; that connection stays open for the accept handler. Accepting first
''' creates, in the new database, each distinct line code used by the selected budgets and keeps the
''' new and old ids in parallel lists. It then inserts each selected budget that the new database
''' lacks, pointing its lines at the new line ids. Closing the form saves its position and size and
''' releases both connections.
''' </summary>
Public Class frmFinalExerciciOberturaPressuposts
    Private mPrimeraActivació As Boolean
    Private mOpció(5) As String
    ''' <summary>
    ''' Set at load to True when at least one account flagged ComCostos has a code that sorts below
    ''' '6' as text, so codes starting with '0' to '5'.
    ''' </summary>
    Private wHiHaComptesdeBalançAmbCostos As Boolean
    Private mCmd As OleDb.OleDbCommand
    Private mSql As String
    ''' <summary>
    ''' Opened read-only in Me_Load and left open, because btnAcceptar_Click reads every source row
    ''' through it; closed in Me_FormClosing.
    ''' </summary>
    Private mConnVella As New OleDb.OleDbConnection
    ''' <summary>
    ''' Opened with the writable connection string only in btnAcceptar_Click; every insert into the
    ''' new database goes through it.
    ''' </summary>
    Private mConnNova As New OleDb.OleDbConnection
    ''' <summary>
    ''' PreId of each selected budget the accept handler processed, added whether the budget was
    ''' inserted or was already in the new database.
    ''' </summary>
    Public mllistaPreId As New List(Of Integer)
    ''' <summary>
    ''' New-database id returned by clsCP.Crear for each distinct line code, in the order the codes
    ''' were first met, so index i belongs to the same code as index i of the handler's code list.
    ''' </summary>
    Public mLlistaParId As New List(Of Integer)
    ''' <summary>
    ''' The current year's ParId of each of those codes, at the same index as in mLlistaParId.
    ''' </summary>
    Public mLlistaParIdVell As New List(Of Integer)
    ''' <summary>
    ''' Both connections are checked before closing because either may never have been opened, for
    ''' example the new one when the form is closed without accepting.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'https://learn.microsoft.com/en-us/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-determine-when-a-form-is-closing

        Try
            'Desar els settings
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            'DBs a tancar i alliberar
            If mConnVella.State <> Data.ConnectionState.Closed Then
                mConnVella.Close()
                mConnVella.Dispose()
            End If
            If mConnNova.State <> Data.ConnectionState.Closed Then
                mConnNova.Close()
                mConnNova.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The grid must be configured before rows are added, because Rows.Add places values by column
    ''' position.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            mPrimeraActivació = True
            'FormSettings
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)
            'Tradueix el form
            Me.Text = Trad(Me.Tag, Me.Text, True)
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            'Tradueix els controls
            For Each ctrl In Me.Controls
                If ctrl.tag <> "" Then ctrl.text = Trad(ctrl.tag, ctrl.text, False)
            Next

            mSql = "Select Count(ComCodi) as xQuants From Comptes Where ComCostos = True and ComCodi < '6'"
            ' The connection is not closed at the end of Load; btnAcceptar_Click reuses it to read
            ' budgets, centres and lines.
            mConnVella = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConnVella.Open()
            mCmd = New OleDb.OleDbCommand(mSql, mConnVella)
            ' A null count is turned into zero before the comparison, so a missing result reads as
            ' no such accounts.
            wHiHaComptesdeBalançAmbCostos = NullToZero(mCmd.ExecuteScalar) <> 0

            zConfigurarDgv1()

            ' SUM over no rows gives NULL, hence each IIf(... IS NULL, 0.00, ...). Posted amount
            ' is debit minus credit, skipping rows without a budget line and rows whose account is
            ' exactly '7'. A missing side counts as 0.00 in the difference, so a budget planned at
            ' 1,000.00 with nothing posted shows 1,000.00.
            mSql = "SELECT
                    p.PreCodi, 
                    p.PreDesc, 
                    p.PreDataInici, 
                    p.PreDataFi, 
                    p.PreId, 
                    Format(IIf((SELECT SUM(pa.prepimport) FROM PressupostPartides pa WHERE pa.preppreid = p.preid) IS NULL, 0.00, (SELECT SUM(pa.prepimport) FROM PressupostPartides pa WHERE pa.preppreid = p.preid)), '#,0.00') AS imports, 
                    Format(IIf((SELECT SUM(IIf(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) FROM AssentDet ad WHERE ad.PreId = p.PreId AND ad.AsdCompte <> '7' AND ad.PrePParId IS NOT NULL AND ad.PrePParId <> 0) IS NULL, 0.00, (SELECT SUM(IIf(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) FROM AssentDet ad WHERE ad.PreId = p.PreId AND ad.AsdCompte <> '7' AND ad.PrePParId IS NOT NULL AND ad.PrePParId <> 0)), '#,0.00') AS sum_assentaments, 
                    Format(IIf((SELECT SUM(pa.prepimport) FROM PressupostPartides pa WHERE pa.preppreid = p.preid) IS NULL, 0.00, (SELECT SUM(pa.prepimport) FROM PressupostPartides pa WHERE pa.preppreid = p.preid)) - IIf((SELECT SUM(IIf(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) FROM AssentDet ad WHERE ad.PreId = p.PreId AND ad.AsdCompte <> '7' AND ad.PrePParId IS NOT NULL AND ad.PrePParId <> 0) IS NULL, 0.00, (SELECT SUM(IIf(ad.AsdDH = 'D', ad.AsdImport, ad.AsdImport * -1)) FROM AssentDet ad WHERE ad.PreId = p.PreId AND ad.AsdCompte <> '7' AND ad.PrePParId IS NOT NULL AND ad.PrePParId <> 0)), '#,0.00') AS diferencia 
                FROM 
                    Pressupost AS p"
            ' The adapter uses the already open connection, so Fill leaves it open afterwards.
            Dim adpAssentaments As New OleDb.OleDbDataAdapter(mSql, mConnVella)
            Dim dt1 As New DataTable
            adpAssentaments.Fill(dt1)

            For Each dr As DataRow In dt1.Rows
                ' Values must stay in the column order set by zConfigurarDgv1; PreId goes last,
                ' into the "PreId" column the accept handler reads.
                dgv1.Rows.Add(dr.Item("PreCodi") & "",
                              dr.Item("PreDesc") & "",
                              Strings.Left(dr.Item("PreDataInici"), 10),
                              Strings.Left(dr.Item("PreDataFi"), 10),
                              aSqlPunt(dr.Item("imports")),
                              aSqlPunt(dr.Item("sum_assentaments")),
                              aSqlPunt(dr.Item("diferencia")),
                              dr.Item("PreId"))
            Next
            dgv1.AutoResizeColumns()
            ' Set after AutoResizeColumns so the description column ends up 300 wide whatever its
            ' contents.
            dgv1.Columns(1).Width = 300 'ample minim de la descripció
            'El primer Event Load acaba aqui amb tots els controls ja carregats
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the eight grid columns; their Names are the keys that Me_Load, the accept handler and
    ''' dgv1_CellFormatting use to find cells, so renaming one breaks those lookups.
    ''' </summary>
    Private Sub zConfigurarDgv1()
        Try
            dgv1.Rows.Clear()
            With dgv1
                .ColumnCount = 8
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18
            End With
            With dgv1.Columns(0)
                .Name = "PreCodi"
                .HeaderText = Trad("Codi{ES}Código", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With
            With dgv1.Columns(1)
                .Name = "PreDesc"
                .HeaderText = Trad(10, "Descripció", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With
            With dgv1.Columns(2)
                .Name = "PreDataInici"
                .HeaderText = Trad("Data Inici{ES}Fecha Incio", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With
            With dgv1.Columns(3)
                .Name = "PreDataFi"
                .HeaderText = Trad("Data Fi{ES}Fecha Fin", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = False
            End With
            With dgv1.Columns(4)
                .Name = "imports"
                .HeaderText = Trad("Volum Partides{ES}Volumen Partidas", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                ' These widths of 20 are only starting values, since Me_Load calls
                ' AutoResizeColumns after the rows are filled.
                .Width = 20
                .ReadOnly = False
            End With
            With dgv1.Columns(5)
                .Name = "sum_assentaments"
                .HeaderText = Trad("Import{ES}Importe", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 20
                .ReadOnly = False
            End With
            With dgv1.Columns(6)
                .Name = "diferencia"
                .HeaderText = "Diferencia"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 20
                .ReadOnly = False
            End With
            With dgv1.Columns(7)
                .Name = "PreId"
                .HeaderText = "ID"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.BackColor = Color.Gray
                .Width = 20
                .ReadOnly = False
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Only rows in dgv1.SelectedRows are copied, and the form closes itself when the copy ends
    ''' without error.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Try
            Dim wHiHaContrapartida As Boolean = False
            Dim wContraPartida As String
            wContraPartida = ""
            Dim ls As New clsGwAssentCap
            Dim lsd As New clsGwAssentDet
            Dim clsPreOri As New clsGwPressupost
            Dim clsPreNou As New clsGwPressupost
            Dim clsCP As New clsGwPartides
            Dim clsSel As New clsGwCompte

            If wHiHaContrapartida Then
                'La contrapartida serà un pressupost nou o existent? demanar-ho
                If MsgBox(Trad(4414, "Ara, escolliu la Pressupost que actuarà de contrapartida a l'Obertura.", False), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then wContraPartida = TriaCodiPressupost("")
                If wContraPartida = "" Then
                    MsgBox(Trad(4415, "Sense Contrapartida, no es poden traspassar Saldos", False))
                    Exit Sub
                End If
                btnAcceptar.Visible = False
                Dim wAscNum As Double
                Dim wSubTot1 As Double
                ls.ClsComptabilitat = LaNova
                ls.BuscarNouAscNúmero("", False, Nothing)
                wAscNum = ls.AscNúmero
                wSubTot1 = 1 '\ L'obertura sempre és el primer assentament
                Me.Refresh()
            Else
                wContraPartida = ""
            End If

            ' Needs mConnVella, which Me_Load opened, to still be open, because all source reads
            ' in this handler use it.
            mConnNova = New OleDb.OleDbConnection(LaNova.CadenaConnexió)
            mConnNova.Open()

            Dim mAdp As OleDb.OleDbDataAdapter
            Dim mCmd As OleDb.OleDbCommand
            Dim mItm As Object
            Dim mDt As New DataTable
            Dim mSql As String
            Dim mSqlLectura As String

            mAdp = New OleDb.OleDbDataAdapter("Select * From Pressupost Order by PreCodi", mConnVella)
            mAdp.Fill(mDt)
            Dim wOldPreCodi As String
            Dim wPreCodiCount As Long
            lblBarraProgrés.Visible = True
            lblValorActual.Visible = True
            Dim wFiles As Long
            wFiles = 0

            ' Holds each distinct line code used by the selected budgets; its indexes match
            ' mLlistaParId and mLlistaParIdVell.
            Dim wLlistaPartides As New List(Of String)
            For Each row As DataGridViewRow In dgv1.SelectedRows
                mSqlLectura = "SELECT p.ParCodi, pp.PrePPreId, pp.PrePParId, PrePImport FROM PressupostPartides pp LEFT JOIN Partides p ON p.ParId = pp.PrePParId WHERE PrePPreId = ?"
                mCmd = New OleDb.OleDbCommand(mSqlLectura, mConnVella)
                mCmd.Parameters.AddWithValue("@PrePPreId", row.Cells("PreId").Value)
                Dim myReader As OleDb.OleDbDataReader
                myReader = mCmd.ExecuteReader()
                While myReader.Read()
                    ' Lines whose PrePParId has no matching row in Partides come back with a null
                    ' code from the LEFT JOIN and are skipped, and repeated codes are added once.
                    If Not IsDBNull(myReader.Item(0)) Then
                        If Not wLlistaPartides.Contains(myReader.Item(0)) AndAlso Not myReader.Item(0) Is System.DBNull.Value AndAlso myReader.Item(0).GetType Is GetType(String) Then
                            wLlistaPartides.Add(myReader.Item(0))
                        End If
                    End If
                End While
                myReader.Close()
            Next
            ' Each code is created in the new database once, even when several selected budgets
            ' share it. With codes "A" and "B" collected, mLlistaParId(1) and mLlistaParIdVell(1)
            ' both belong to "B".
            For Each mpartida As String In wLlistaPartides
                Dim mParDesc As String = ""
                Dim mParIdVell As Integer = 0
                mSql = "SELECT ParDesc FROM Partides WHERE ParCodi = ?"
                mCmd = New OleDb.OleDbCommand(mSql, mConnVella)
                mCmd.Parameters.AddWithValue("@ParCodi", mpartida)
                mItm = mCmd.ExecuteScalar
                If Not IsDBNull(mItm) And mItm.GetType = GetType(String) Then
                    mParDesc = mItm
                End If
                mSql = "SELECT ParId FROM Partides WHERE ParCodi = ?"
                mCmd = New OleDb.OleDbCommand(mSql, mConnVella)
                mCmd.Parameters.AddWithValue("@ParCodi", mpartida)
                mItm = mCmd.ExecuteScalar
                ' mParIdVell stays 0 when the code is not found or ParId does not come back as an
                ' Integer.
                If Not IsDBNull(mItm) And mItm.GetType = GetType(Integer) Then
                    mParIdVell = mItm
                End If
                Dim mparId1 As Long = clsCP.Crear(Nothing, mpartida, mConnNova, True, mConnVella)
                mLlistaParId.Add(mparId1)
                mLlistaParIdVell.Add(mParIdVell)
            Next
            For Each row As DataGridViewRow In dgv1.SelectedRows
                ' Moving the current cell scrolls the grid to the budget being copied, which is
                ' also shown in lblValorActual.
                dgv1.CurrentCell = row.Cells("PreCodi")
                wOldPreCodi = row.Cells("PreCodi").Value
                lblValorActual.Text = wOldPreCodi & ""
                lblValorActual.Refresh()
                wFiles = wFiles + 1
                ' The bar is 25 characters wide. On the 3rd of 10 selected rows, Int(75 /
                ' 10) = 7 blocks. The divisor is the selected rows, so the bar is full at the
                ' last one.
                wPreCodiCount = Int((25 * wFiles) / dgv1.SelectedRows.Count)
                lblBarraProgrés.Text = Strings.Left(StrDup(CInt(wPreCodiCount), "█") & StrDup(25, "·"), 25)
                lblBarraProgrés.Refresh()

                mSqlLectura = "SELECT COUNT(*) FORM Pressupost"
                wOldPreCodi = row.Cells("PreCodi").Value
                ' The budget is looked up in the new database by the same PreId; an empty PreCodi
                ' after loading is taken to mean it is not there yet.
                clsPreOri.Carregar(LaNova, row.Cells("PreId").Value, mConnNova)
                ' Budgets already present in the new database are left as they are, with no
                ' centres or lines added, but are still recorded in mllistaPreId.
                If clsPreOri.PreCodi = "" Then
                    clsPreNou.Carregar(LaActual, row.Cells("PreId").Value, mConnVella)

                    clsPreOri.PreCodi = wOldPreCodi
                    clsPreOri.PreDesc = clsPreNou.PreDesc
                    ' The insert keeps the old PreId, so a budget has the same id in both
                    ' databases and the centre and line inserts below can reuse the ids read from
                    ' the old rows.
                    mSql = "INSERT INTO Pressupost (PreId, PreCodi, PreDesc, PreDataInici, PreDataFi) VALUES (?," & aSqlString(wOldPreCodi, False) & "," & aSqlString(clsPreNou.PreDesc, False) & ",?,?)"
                    mCmd = New OleDb.OleDbCommand(mSql, mConnNova)
                    mCmd.Parameters.AddWithValue("@PreId", row.Cells("PreId").Value)
                    mCmd.Parameters.AddWithValue("@PreDataInici", row.Cells("PreDataInici").Value & "")
                    mCmd.Parameters.AddWithValue("@PreDataFi", row.Cells("PreDataFi").Value & "")
                    Dim myReader1 As Long = mCmd.ExecuteNonQuery()
                    clsPreOri.PreCodi = ""

                    ' Copies the budget's cost centres; the PreCenPreId written is the value read
                    ' from the old row, which equals this budget's PreId.
                    mSqlLectura = "SELECT pc.PreCenCodi, pc.PreCenPreId FROM PressupostCentres pc WHERE PreCenPreId = ?"
                    mCmd = New OleDb.OleDbCommand(mSqlLectura, mConnVella)
                    mCmd.Parameters.AddWithValue("@PreCenPreId", row.Cells("PreId").Value)
                    Dim myReader As OleDb.OleDbDataReader
                    myReader = mCmd.ExecuteReader()
                    While myReader.Read()
                        If Not IsDBNull(myReader.Item(0)) And myReader.Item(0).GetType Is GetType(String) Then
                            mSql = "INSERT INTO PressupostCentres (PreCenCodi, PreCenPreId) VALUES (" & aSqlString(Strings.Left(myReader.Item(0) & "", 255), False) & ", " & aSqlPunt(myReader.Item(1)) & ")"
                            mCmd = New OleDb.OleDbCommand(mSql, mConnNova)
                            myReader1 = mCmd.ExecuteNonQuery()
                        End If
                    End While
                    myReader.Close()

                    ' Uses the same LEFT JOIN on Partides as the collection loop, so each line
                    ' that passes the string check below has its code in wLlistaPartides and
                    ' IndexOf finds it.
                    mSqlLectura = "SELECT pa.ParCodi, pr.PreCodi, pp.PrePPreId, pp.PrePParId, pp.PrePImport FROM ((PressupostPartides pp LEFT JOIN Partides pa ON pa.ParId = pp.PrePParId) LEFT JOIN Pressupost pr ON pr.PreId = pp.PrePPreId) WHERE pp.PrePPreId = ?"
                    mCmd = New OleDb.OleDbCommand(mSqlLectura, mConnVella)
                    mCmd.Parameters.AddWithValue("@PrePPreId", row.Cells("PreId").Value)
                    myReader = mCmd.ExecuteReader()
                    While myReader.Read()
                        If Not IsDBNull(myReader.Item(0)) And myReader.Item(0).GetType Is GetType(String) Then
                            ' PrePParId is the id the line's code got when it was created in
                            ' the new database above.
                            mSql = "INSERT INTO PressupostPartides (PrePPreId, PrePParId, PrePImport) VALUES (" & myReader.Item(2) & ", " & mLlistaParId(wLlistaPartides.IndexOf(myReader.Item(0))) & ", " & aSqlPunt(Strings.Left(myReader.Item(4) & "", 255)) & ")"
                            mCmd = New OleDb.OleDbCommand(mSql, mConnNova)
                            myReader1 = mCmd.ExecuteNonQuery()
                        End If
                    End While
                    myReader.Close()

                End If
                ' Recorded for every processed row, inserted or not, in the same order as the
                ' selected rows.
                mllistaPreId.Add(row.Cells("PreId").Value)
            Next
            mConnNova.Close()
            ' Closing the form runs Me_FormClosing, which saves the settings and closes the
            ' read-only connection.
            Close()
        Catch ex As Exception
            ' The inserts here are not grouped into a transaction, so rows written to the new
            ' database before an error stay there, and the form stays open.
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Colours cells red. An end date earlier than today is marked, and a planned total below the
    ''' posted total is marked in the "imports" column.
    ''' </summary>
    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try

            If Not IsDBNull(e.Value) Then
                'Selecció de la columna on aplicar el format
                Select Case dgv1.Columns(e.ColumnIndex).Name
                    Case "PreDataFi"
                        If e.Value < Today Then e.CellStyle.BackColor = Color.LightCoral
                    Case "imports"
                        ' Both cells must have text before CDbl runs. For example, planned
                        ' 1,000.00 against posted 1,250.00 makes the planned cell red, while
                        ' 1,000.00 against 800.00 leaves it as it is.
                        If Not dgv1.Rows(e.RowIndex).Cells("sum_assentaments").Value.ToString() = "" And Not dgv1.Rows(e.RowIndex).Cells("imports").Value.ToString() = "" Then
                            If Not e.RowIndex = -1 Then
                                Dim importVal As String = dgv1.Rows(e.RowIndex).Cells("imports").Value.ToString()
                                Dim sumAssentVal As String = dgv1.Rows(e.RowIndex).Cells("sum_assentaments").Value.ToString()
                                Dim importNum As Double = CDbl(importVal)
                                Dim sumAssentNum As Double = CDbl(sumAssentVal)
                                If importNum < sumAssentNum Then
                                    e.CellStyle.BackColor = Color.LightCoral
                                End If
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
