' Edits the detail lines of one balance structure, whose header id must be placed in mEstrCapId
' before the form is shown. mCostos chooses between the cost-centre tables (EstruBalDetC, columns
' prefixed EstrDetC) and the regular ones (EstruBalDet). zCarregarDGV is the central refresh: it
' reloads the header and the grid, and every edit button calls it afterwards to reselect either a
' given line id or the previous row position. The buttons add, insert, modify, delete, renumber
' and format lines and print the structure. They also build an incidence report that crosses the
' structure with the chart of accounts in a temporary database. Each database method opens a new
' connection in the shared mConn field.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmBalEstruEdit

    ''' <summary>
    ''' When True, every query and every clsGwEstruBalDet call works on the cost-centre tables. It
    ''' must be set before Load, because Load runs the first zCarregarDGV.
    ''' </summary>
    Public mCostos As Boolean = False                   'Determina si es treballen estructures de centres de cost
    ''' <summary>
    ''' Goes into the SQL WHERE clauses and into mClsEstruBalCap.Carregar, so it decides which
    ''' structure's lines are shown and changed.
    ''' </summary>
    Public mEstrCapId As Int64 = 0                      'Abans de cridar aquest formulari cal assignar valor a la propietat EstrCapId

    ''' <summary>
    ''' Replaced by a new connection in each database method. FormClosing only closes whichever
    ''' instance was assigned last.
    ''' </summary>
    Dim mConn As New OleDbConnection
    ''' <summary>
    ''' Reloaded by every zCarregarDGV call. Its EstrCapId becomes the parent id of new lines, and
    ''' its EstrCapDescripció is compared with the text box on exit.
    ''' </summary>
    Dim mClsEstruBalCap As New clsGwEstruBalCap         'Capçalera
    ''' <summary>
    ''' True from Load until the form is first shown.
    ''' </summary>
    Dim mPrimeraActivació As Boolean                    'Private

    Dim mCampLínia As String                            'Camps calculats pel formulari filla.
    Dim mCampTipus As String
    Dim mCampCompte As String
    Dim mCampDescripció As String
    Dim mCampImport As String
    Dim mCampFormat As String

    'Modificar una línia de l'estructura actual
    Private Sub Dgv_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Passes the event to the modify handler, so a double-click opens the line editor for the
        ' current row.
        btnModificar_Click(sender, e)
    End Sub

    'Al sortir d'aquest formulari.
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The window geometry is saved before the connection is released, so it is still
            ' stored if closing the connection fails.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Al Load del formulari.
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As Object
        mPrimeraActivació = True
        Try
            ' Restores the saved geometry. Top and Left get a default of 10 and are capped at
            ' three quarters of pbYmax and pbXmax. Width and Height get the designer size as
            ' default, the minimum size as lower limit and the full pbXmax/pbYmax as upper limit.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Idioma d'aquest formulari
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each obj In Me.Controls
                    If obj.tag <> "" Then obj.text = Trad(obj.tag, obj.text, False)
                    ' Only containers whose name starts with "panel" (in any case) are entered,
                    ' and only one level deep. Tagged controls placed in other containers or
                    ' nested deeper keep their designer text.
                    If LCase(Strings.Left(obj.name, 5)) = "panel" Then
                        For Each subobj In obj.Controls
                            If subobj.tag <> "" Then subobj.text = Trad(subobj.tag, subobj.text, False)
                        Next
                    End If
                Next
            End If

            'Carregar estructura seleccionada.
            zCarregarDGV()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        mPrimeraActivació = False
    End Sub

    'Crear una nova línia i s'obra el formulari que permet introduir dades.
    Private Sub BtnNova_Click(sender As Object, e As EventArgs) Handles btnNova.Click
        'Obrir frmBalEstruEditLin només si s'ha creat amb èxit una línia buida.
        Try
            Dim xLínia As Integer
            ' Returns the highest line number of the structure. A negative result is treated as
            ' failure and no line is created. For example, if the last line is 12, the new line
            ' gets 13.
            xLínia = mClsEstruBalCap.UltimEstrDetLínia(LaActual, mCostos, Nothing)
            If xLínia >= 0 Then
                xLínia = xLínia + 1
                Dim xclsGwEstruBalDet As New clsGwEstruBalDet       'Detall
                With xclsGwEstruBalDet
                    .EstrDetBalanç = mClsEstruBalCap.EstrCapId
                    .EstrDetLínia = xLínia
                    ' CrearNouRegistre returns the id of the new empty record, and only a positive
                    ' id goes on to the editor.
                    .EstrDetId = .CrearNouRegistre(LaActual, mCostos, Nothing)
                    If .EstrDetId > 0 Then 'En principi sempre ho serà
                        ' The grid must be reloaded and positioned on the new id before calling
                        ' the modify handler, because that handler edits dgv.CurrentRow.
                        zCarregarDGV(.EstrDetId)
                        btnModificar_Click(sender, e)
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Inserir una línia en la posició actual.
    Private Sub BtnInsertar_Click(sender As Object, e As EventArgs) Handles btnInsertar.Click
        Dim OrdreFinal As Integer
        Try
            ' With no current row, OrdreFinal stays 0. Every line is then shifted and the new line
            ' gets number 0.
            If Not IsNothing(dgv.CurrentRow) Then
                OrdreFinal = dgv.CurrentRow.Cells("EstrDetLínia").Value
            End If

            mConn = New OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            Dim xOle As String
            If mCostos Then
                xOle = "UPDATE EstruBalDetC SET EstrDetCLínia = EstrDetCLínia+1 " & _
                      " Where EstrDetCBalanç = " & mClsEstruBalCap.EstrCapId & _
                      " And  EstrDetCLínia >= " & OrdreFinal
            Else
                xOle = "UPDATE EstruBalDet SET EstrDetLínia = EstrDetLínia+1 " & _
                      " Where EstrDetBalanç = " & mClsEstruBalCap.EstrCapId & _
                      " And  EstrDetLínia >= " & OrdreFinal
            End If
            Dim Co As New OleDbCommand(xOle, mConn)
            Dim NumReg As Integer = Co.ExecuteNonQuery()
            ' The shift is done and its connection is closed before CrearNouRegistre runs, which
            ' receives LaActual instead of this connection.
            mConn.Close()

            Dim xclsGwEstruBalDet As New clsGwEstruBalDet
            With xclsGwEstruBalDet
                .EstrDetBalanç = mClsEstruBalCap.EstrCapId
                ' The new record takes the number that the current line had before the shift, so
                ' it appears just above that line.
                .EstrDetLínia = OrdreFinal
                .EstrDetId = .CrearNouRegistre(LaActual, mCostos, Nothing)
                If .EstrDetId > 0 Then 'En principi sempre ho serà
                    zCarregarDGV(.EstrDetId)
                    btnModificar_Click(sender, e)
                End If
            End With
        Catch ex As Exception
            ' The connection may still be open if the UPDATE failed.
            If mConn.State <> ConnectionState.Closed Then mConn.Close()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'S'obra un formulari que permet modificar les dades d'una línia.
    Private Sub BtnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Try
            If Not IsNothing(dgv.CurrentRow) Then
                ' The line editor is modal. It gets the line id and the table choice, and it is
                ' disposed as soon as it returns.
                Dim frmCrida As New frmBalEstruEditLin
                With frmCrida
                    .mEstrDetId = dgv.CurrentRow.Cells("EstrDetId").Value
                    .mCostos = mCostos
                    .ShowDialog() : .Dispose()
                End With
                ' Reloads the grid and returns to the same line by id, so the editor's changes
                ' show even if the line moved.
                zCarregarDGV(dgv.CurrentRow.Cells("EstrDetId").Value)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Eliminar una línia de l'estructura.
    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Try
            If Not IsNothing(dgv.CurrentRow) Then
                Dim xTexte As String
                ' The confirmation repeats the line number, type, account and description of the
                ' row about to be removed.
                xTexte = dgv.CurrentRow.Cells("EstrDetLínia").Value & fCR(1) & dgv.CurrentRow.Cells("EstrDetTipus").Value & fCR(1) & dgv.CurrentRow.Cells("EstrDetCompte").Value & fCR(1) & dgv.CurrentRow.Cells("EstrDetDescripció").Value & fCR(2) & Trad(21.005, "Segur que voleu esborrar aquesta línia ?", False)
                If MsgBox(xTexte, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim xclsGwEstruBalDet As New clsGwEstruBalDet
                    xclsGwEstruBalDet.Eliminar(LaActual, dgv.CurrentRow.Cells("EstrDetId").Value, mCostos, Nothing)
                    ' Passing -1 keeps the same row index, so the row that followed the deleted
                    ' one becomes current. If the deleted row was the last one, no index matches
                    ' and the grid keeps its default selection.
                    zCarregarDGV(-1)
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    'Iniciar informe sobre incidència
    Private Sub btnIncidència_Click(sender As Object, e As EventArgs) Handles btnIncidència.Click
        Dim xOle As String
        Dim xMscDades As OleDbDataAdapter
        Dim xRowMon As DataRow
        Dim xCodiMon As String = ""
        Dim xCompte As String = ""
        Dim xRowsMon As DataRow()

        Dim xCodi As String

        ' The wait cursor and the disabled button are undone on all three exits: the early return,
        ' the normal end and the error handler.
        Me.Cursor = Cursors.WaitCursor
        btnIncidència.Enabled = False
        Try
            Dim xOkToContinue As Boolean = False
            lblProcésEnCurs.Text = "crear Tmp"
            lblProcésEnCurs.Refresh()
            ' Both temporary tables are emptied and opened only if the temporary database was
            ' created. Because `And` is used instead of `AndAlso`, both calls run even if the
            ' first one fails.
            If LaTemporal.CreaDbTemporal Then    'Crear DB temporal.
                xOkToContinue = LaTemporal.EstruBalIncid_BuidariObrir() And
                                LaTemporal.EstruBalDet_BuidariObrir
            End If
            If Not xOkToContinue Then
                Me.Cursor = Cursors.Default
                btnIncidència.Enabled = True
                Exit Sub
            End If

            ' The company database is opened read-only. It is only read here, while all writes go
            ' to LaTemporal.
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()

            lblProcésEnCurs.Text = "Obrir Pla de Comptes"
            lblProcésEnCurs.Refresh()

            Dim objMDTable As System.Data.DataTable

            ' In descending order, every account that starts with a code sorts just before that
            ' code. Comparing each code with the one visited before it therefore shows whether the
            ' code has children.
            xOle = "Select * from Comptes" &
                   " Order by ComCodi DESC"
            xMscDades = New OleDbDataAdapter(xOle, mConn)
            objMDTable = New System.Data.DataTable
            xMscDades.Fill(objMDTable)

            lblProcésEnCurs.Text = "Obrir EstruBalIncid"
            lblProcésEnCurs.Refresh()

            xOle = "Select * From EstruBalIncid" &
                   " Order by EstrInc_Codi"
            ' "@" marks the first iteration. The first code read has no predecessor, so it is
            ' always added.
            xCompte = "@"
            For Each xRowMon In objMDTable.Rows
                xCodiMon = xRowMon("ComCodi")
                lblProcésEnCurs.Text = "Obrir EstruBalIncid - " & xCodiMon
                lblProcésEnCurs.Refresh()
                If xCompte = "@" Then
                    LaTemporal.EstruBalIncid_AddRecord(xCodiMon, "", "", 0)
                Else
                    ' Only leaf accounts are added. With 431, 4300002, 4300001 and 430, the first
                    ' three are added. 430 is skipped because the previous code, 4300001, starts
                    ' with it.
                    If Not xCompte.StartsWith(xCodiMon) Then LaTemporal.EstruBalIncid_AddRecord(xCodiMon, "", "", 0)
                End If
                xCompte = xCodiMon
            Next

            LaTemporal.EstruBalDet_Refrescar()
            ' The same table is refilled in ascending order. It later serves both the pattern
            ' lookup below and the keyed Find used for descriptions.
            xOle = "Select * from Comptes" &
                   " Order by ComCodi"
            xMscDades = New OleDbDataAdapter(xOle, mConn)
            objMDTable.Clear()
            xMscDades.Fill(objMDTable)
            ' From here on all reads of the company data come from objMDTable, so the read-only
            ' connection can be closed.
            mConn.Close()
            For Each xRowDgv As DataGridViewRow In dgv.Rows
                Dim xTipusSimbol As String = xRowDgv.Cells("EstrDetTipus").Value
                Dim xCompteCodi As String = xRowDgv.Cells("EstrDetCompte").Value
                Dim xCompteDescripció As String = xRowDgv.Cells("EstrDetDescripció").Value
                lblProcésEnCurs.Text = "Expandir EstruBalIncid - " & xTipusSimbol & " · " & xCompteCodi
                lblProcésEnCurs.Refresh()
                ' Only the terminal symbols COM, ACT, ANU, OBE and MES with a non-blank account
                ' are copied to the temporary detail table. Other line types take no part in the
                ' report.
                Select Case xTipusSimbol
                    Case "COM", "ACT", "ANU", "OBE", "MES"                      'Administradors: Simbols de compte (terminals) i meses
                        If Len(Trim(xCompteCodi)) > 0 Then                      'Hi ha compte ?
                            Dim xPos As Integer
                            xPos = InStr(xCompteCodi, "*")
                            ' A "*" makes the account a pattern. The text before the first star is
                            ' the prefix, and the pattern's full length must match. For example,
                            ' "43*****" selects every seven-character account beginning with 43.
                            If xPos > 0 Then                                    'Grup de comptes
                                Dim xGrup As String = Strings.Left(xCompteCodi, xPos - 1)
                                xOle = "ComCodi Like '" & xGrup & "%' And Len(ComCodi)=" & Len(xCompteCodi)
                                xRowsMon = objMDTable.Select(xOle)
                                For Each xRowMon2 In xRowsMon
                                    LaTemporal.EstruBalDet_AddRecord(0, 0, xTipusSimbol, xRowMon2("ComCodi"), xRowMon2("ComDescripció"), 0, "", 0, "")
                                Next
                            Else
                                'Mirar que no es reparteixi amb altres
                                LaTemporal.EstruBalDet_AddRecord(0, 0, xTipusSimbol, xCompteCodi, xCompteDescripció, 0, "", 0, "")
                            End If
                        End If
                End Select
            Next


            '*Acabar d'expandir els nodes del balanç.
            LaTemporal.EstruBalDet_Refrescar()
            ' The loop variable is LaTemporal's own EstruBalDetRow property, so that property
            ' points at each row in turn.
            For Each LaTemporal.EstruBalDetRow In LaTemporal.EstruBalDetTable.Rows
                xCompte = LaTemporal.EstruBalDetRow("EstrDetCompte")
                lblProcésEnCurs.Text = "Marcar presents - " & xCompte
                lblProcésEnCurs.Refresh()
                ' Looks for any incidence code whose first Len(xCompte) characters equal the
                ' account. Appending "" to the ExecuteScalar result turns a missing row into an
                ' empty string.
                xOle = "Select EstrInc_Codi From EstruBalIncid" &
                       " Where Left(EstrInc_Codi," & Len(xCompte) & ")" &
                       " = ?"
                Dim xCommand As OleDbCommand
                xCommand = New OleDbCommand(xOle, LaTemporal.Connexió)
                xCommand.Parameters.AddWithValue("@Compte", xCompte)
                xCodi = xCommand.ExecuteScalar & ""
                ' If no leaf starts with this account, the account is added as its own incidence
                ' row with a blank status.
                If xCodi = "" Then
                    LaTemporal.EstruBalIncid_AddRecord(xCompte, "", "", 0)               'Al final no la hem trobada !
                ElseIf xCodi = xCompte Then
                    ' An exact match marks that single row. A blank status becomes 'A' and any
                    ' existing status becomes 'R', so an account reached by two structure lines
                    ' ends up 'R'.
                    xOle = "UPDATE EstruBalIncid" &
                           " SET EstrInc_Situació = IIf(EstrInc_Situació & '' = '', 'A', 'R')" &
                           " Where EstrInc_Codi = ?"
                    xCommand = New OleDbCommand(xOle, LaTemporal.Connexió)
                    xCommand.Parameters.AddWithValue("@Compte", xCompte)
                    Dim NumReg As Int64 = xCommand.ExecuteNonQuery
                Else
                    ' The account is a prefix of one or more leaves. Every leaf under it is marked
                    ' with the same blank-to-'A', otherwise-'R' rule.
                    xOle = "UPDATE EstruBalIncid" &
                           " SET EstrInc_Situació = IIf(EstrInc_Situació & '' = '', 'A', 'R')" &
                           " Where Left(EstrInc_Codi, " & Len(xCompte) & ") = ?"
                    xCommand = New OleDbCommand(xOle, LaTemporal.Connexió)
                    xCommand.Parameters.AddWithValue("@Compte", xCompte)
                    Dim NumReg As Int64 = xCommand.ExecuteNonQuery
                End If

            Next


            '-Comprimir els Iguals
            Dim xMscDadesUno As OleDbDataAdapter
            Dim objTableUno As System.Data.DataTable
            Dim xMscDadesDos As OleDbDataAdapter
            Dim objTableDos As System.Data.DataTable

            objTableUno = New System.Data.DataTable
            xMscDadesUno = New OleDbDataAdapter
            objTableDos = New System.Data.DataTable
            xMscDadesDos = New OleDbDataAdapter
            ' Runs from the second-to-last entry of LaActual.Nivells down to the first. Each entry
            ' is used as a code length. Going from the longest prefix to the shortest lets groups
            ' merged at one level be merged again at the next.
            For xC = LaActual.Nivells.Count - 2 To 0 Step -1
                LaTemporal.EstruBalDet_Refrescar()
                lblProcésEnCurs.Text = "Comprimir iguals" & " (" & xC & ") "
                lblProcésEnCurs.Refresh()
                '1. Afegir counts si val la pena
                xOle = "Select Left(EstrInc_Codi," & LaActual.Nivells(xC) & ") as xMare, EstrInc_Situació, Count(EstrInc_Codi) as xQuants" &
                       " From EstruBalIncid Group by Left(EstrInc_Codi," & LaActual.Nivells(xC) & "), EstrInc_Situació"
                objTableUno.Clear()
                xMscDadesUno = New OleDbDataAdapter(xOle, LaTemporal.Connexió)
                xMscDadesUno.Fill(objTableUno)
                xOle = "Select Left(EstrInc_Codi," & LaActual.Nivells(xC) & ") as xMare, Count(EstrInc_Codi) as xQuants" &
                       " From EstruBalIncid Group by Left(EstrInc_Codi," & LaActual.Nivells(xC) & ")"
                objTableDos.Clear()
                xMscDadesDos = New OleDbDataAdapter(xOle, LaTemporal.Connexió)
                xMscDadesDos.Fill(objTableDos)
                For Each xRowDos As DataRow In objTableDos.Rows
                    lblProcésEnCurs.Text = "Comprimir iguals" & " (" & xC & ") " & xRowDos("xMare")
                    lblProcésEnCurs.Refresh()
                    xRowsMon = objTableUno.Select("xMare = '" & xRowDos("xMare") & "'")
                    ' If every row under the prefix shares one status (blank included), the
                    ' children are replaced by one row whose code is the prefix. For example, at
                    ' length 3, 4300001 'A' and 4300002 'A' collapse to 430 'A'. If one of them
                    ' were 'R', both would remain.
                    If xRowsMon.Count = 1 Then
                        '---Eliminar fills i reemplaçar per nou pare.
                        xOle = "Delete From EstruBalIncid" &
                               " Where Left(EstrInc_Codi," & LaActual.Nivells(xC) & ") = ?"
                        Dim xCommand As New OleDbCommand(xOle, LaTemporal.Connexió)
                        xCommand.Parameters.AddWithValue("@Mare", xRowDos("xMare") & "")
                        Dim NumReg As Int64 = xCommand.ExecuteNonQuery

                        xOle = "Insert Into EstrubalIncid (EstrInc_Codi, EstrInc_Situació)" &
                               " Values (?, ?)"
                        xCommand = New OleDbCommand(xOle, LaTemporal.Connexió)
                        xCommand.Parameters.AddWithValue("@Mare", xRowDos("xMare") & "")
                        xCommand.Parameters.AddWithValue("@Situacio", xRowsMon(0).Item("EstrInc_Situació") & "")
                        NumReg = xCommand.ExecuteNonQuery
                    End If
                Next
            Next
            xMscDadesDos.Dispose()
            objTableDos.Dispose()
            xMscDadesUno.Dispose()
            objTableUno.Dispose()

            LaTemporal.EstruBalIncid_Refrescar()

            '-Anotar descripc. / saldos
            lblProcésEnCurs.Text = "Anotar descripc. / saldos "
            lblProcésEnCurs.Refresh()
            ' Setting ComCodi as the primary key lets Rows.Find look up an exact account code.
            ' Merged prefix codes that are not accounts in the chart find nothing and keep no
            ' description or balance.
            Dim xColumn(0) As DataColumn
            xColumn(0) = objMDTable.Columns("ComCodi")
            objMDTable.PrimaryKey = xColumn
            For Each LaTemporal.EstruBalIncidRow In LaTemporal.EstruBalIncidTable.Rows
                lblProcésEnCurs.Text = "Anotar descripc. / saldos " & LaTemporal.EstruBalIncidRow("EstrInc_Codi")
                lblProcésEnCurs.Refresh()
                xRowMon = objMDTable.Rows.Find(LaTemporal.EstruBalIncidRow("EstrInc_Codi"))
                If Not IsNothing(xRowMon) Then
                    ' The balance is ComDeure13 minus ComHaver13, with nulls counted as zero,
                    ' rounded to two decimals. For example, 1500.456 − 200.1 = 1300.356, which
                    ' becomes 1300.36.
                    xOle = "Update EstrubalIncid" &
                           " SET EstrInc_Descripció = " & aSqlString(xRowMon("ComDescripció"), False) &
                             ", EstrInc_Saldo      = " & aSqlPunt(Math.Round(NullToZero(xRowMon("ComDeure13")) - NullToZero(xRowMon("ComHaver13")), 2)) &
                           " Where EstrInc_Codi = ?"
                    Dim xCommand As New OleDbCommand(xOle, LaTemporal.Connexió)
                    xCommand.Parameters.AddWithValue("@Codi", LaTemporal.EstruBalIncidRow("EstrInc_Codi"))
                    Dim NumReg As Int64 = xCommand.ExecuteNonQuery
                End If
            Next

            ' Pending changes in the in-memory incidence table are written back. The temporary
            ' connection is then closed before the report opens the same database file.
            LaTemporal.EstruBalIncidAdapter.Update(LaTemporal.EstruBalIncidTable)
            LaTemporal.EstruBalIncidTable.AcceptChanges()
            LaTemporal.EstruBalIncidAdapter.Dispose()
            LaTemporal.EstruBalIncidTable.Dispose()
            LaTemporal.TancarConnexió()
            objMDTable.Dispose()
            xMscDades.Dispose()

            lblProcésEnCurs.Text = "Imprimir"
            lblProcésEnCurs.Refresh()
            Dim xCrWin As New frmCrViewer
            Dim xTabLogin As New TableLogOnInfos
            Dim xTabLogonInfo As New TableLogOnInfo
            Dim xconInfo As New ConnectionInfo
            ' The report file is read from the application's startup folder. Each of its tables is
            ' then pointed at the temporary database path.
            xCrWin.mCryRpt.Load(Application.StartupPath & "\BalEstrIncid.rpt")

            'Si l'informe està vinculat a les taules de dades.
            With xconInfo
                .DatabaseName = LaTemporal.Camí
            End With
            For Each xTable As Table In xCrWin.mCryRpt.Database.Tables
                xTabLogonInfo = xTable.LogOnInfo
                xTabLogonInfo.ConnectionInfo = xconInfo
                xTable.ApplyLogOnInfo(xTabLogonInfo)
            Next
            ' The report receives the structure description as shown in the text box, the company
            ' language and the company name.
            PasParamCR(xCrWin.mCryRpt, "pEstructura", txtEstrCapDescripció.Text)
            PasParamCR(xCrWin.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(xCrWin.mCryRpt, "pNomEmpresa", LaActual.Nom)
            With xCrWin.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = xCrWin.mCryRpt
                .Refresh()
            End With
            xCrWin.Text = xCrWin.Text & ":  " & Me.Text
            ' The viewer is shown non-modally, so this method continues at once and restores the
            ' cursor and the button.
            xCrWin.Show()


            Me.Cursor = Cursors.Default
            btnIncidència.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            btnIncidència.Enabled = True
            If mConn.State <> ConnectionState.Closed Then mConn.Close()
            ' lblProcésEnCurs still shows the last step reached, so the error message names where
            ' the process stopped.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & lblProcésEnCurs.Text & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Modificar el format d'un bloc de línies
    Private Sub BtnModificarBloc_Click(sender As Object, e As EventArgs) Handles btnModificarBloc.Click
        Try
            ' At least one option must be checked. Sign inversion is applied before hiding, and
            ' each selected grid row is rewritten by zAplicarFormat.
            If optOculSí.Checked Or optOculNo.Checked Or optInvSí.Checked Or optInvNo.Checked Then
                If dgv.SelectedRows.Count > 0 Then
                    If optInvSí.Checked Then zAplicarFormat("InvSí")
                    If optInvNo.Checked Then zAplicarFormat("InvNo")
                    If optOculSí.Checked Then zAplicarFormat("OculSí")
                    If optOculNo.Checked Then zAplicarFormat("OculNo")
                    ' Passing -1 keeps the current row index after the reload, because the line
                    ' ids do not change.
                    zCarregarDGV(-1)
                Else
                    MsgBox(Trad(3400.352, "No hi ha cap línia seleccionada.", False), MsgBoxStyle.OkCancel)
                End If
            Else
                MsgBox(Trad("Seleccioneu una opció{ES}Seleccione una opción", "", False), MsgBoxStyle.OkCancel)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    'Ordenar i renumerar per corregir possibles inconsistencies entre l'ordre dels registres de la taula d'estructures i la propietat de l'ordre
    Private Sub BtnOrdenar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdenar.Click
        Dim xOle As String
        Dim xMscDades As OleDbDataAdapter
        Dim xTable As DataTable
        Dim xBuilder As OleDbCommandBuilder
        Dim xOrdre As Integer

        Try
            mConn = New OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()

            xOrdre = 0
            If mCostos Then
                ' The cost-centre columns are aliased to the regular names so the same loop can
                ' write EstrDetLínia in both cases. The id column is selected so
                ' OleDbCommandBuilder can generate the UPDATE.
                xOle = "Select EstrDetCId As EstrDetId, EstrDetCBalanç As EstrDetBalanç, EstrDetCLínia  As EstrDetLínia" & _
                      " From EstruBalDetC" & _
                      " Where EstrDetCBalanç = " & mEstrCapId & _
                      " Order by EstrDetCLínia"
            Else
                xOle = "Select EstrDetId, EstrDetBalanç, EstrDetLínia" & _
                      " From EstruBalDet" & _
                      " Where EstrDetBalanç = " & mEstrCapId & _
                      " Order by EstrDetLínia"
            End If
            xMscDades = New OleDbDataAdapter(xOle, mConn)
            xTable = New DataTable
            xBuilder = New OleDbCommandBuilder(xMscDades)
            xMscDades.UpdateCommand = xBuilder.GetUpdateCommand
            ' The ORDER BY decides the new numbering. Rows that share a line number keep whatever
            ' relative order the database returns.
            xMscDades.Fill(xTable)                'Aquí carrega l'estructura
            For Each xRow As DataRow In xTable.Rows
                xOrdre = xOrdre + 1
                xRow("EstrDetLínia") = xOrdre
            Next
            xMscDades.Update(xTable)
            xTable.AcceptChanges()
            xTable.Dispose()
            xMscDades.Dispose()
            mConn.Close()
            mConn.Dispose()
            zCarregarDGV(-1)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Imprimir
    Private Sub BtnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim xCrWin As frmCrViewer
        Dim xTabLogin As New TableLogOnInfos
        Dim xTabLogonInfo As New TableLogOnInfo
        Dim xconInfo As New ConnectionInfo

        Me.Cursor = Cursors.WaitCursor
        xCrWin = New frmCrViewer
        Try
            ' The cost-centre and regular structures use different report files from the startup
            ' folder.
            If mCostos Then
                xCrWin.mCryRpt.Load(Application.StartupPath & "\EstructuresC.rpt")
            Else
                xCrWin.mCryRpt.Load(Application.StartupPath & "\Estructures.rpt")
            End If

            With xconInfo
                ' The report tables are pointed at the current company database, using its path
                ' and password.
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            For Each xTable In xCrWin.mCryRpt.Database.Tables
                xTabLogonInfo = xTable.LogOnInfo
                xTabLogonInfo.ConnectionInfo = xconInfo
                xTable.ApplyLogOnInfo(xTabLogonInfo)
            Next
            PasParamCR(xCrWin.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(xCrWin.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' Unlike the incidence report, this report receives the structure id rather than its
            ' description.
            PasParamCR(xCrWin.mCryRpt, "pEstructura", mEstrCapId)
            With xCrWin.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = xCrWin.mCryRpt
                .Refresh()
            End With
            xCrWin.Text = xCrWin.Text & ":  " & Me.Text
            xCrWin.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " btnLlistar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Sortir d'aquest fromulari.
    Private Sub BtnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        ' Only this button saves the header. The form's own close does not save the description.
        ' The untrimmed text is compared with the stored value, but the trimmed text is saved.
        If txtEstrCapDescripció.Text <> mClsEstruBalCap.EstrCapDescripció Then
            With mClsEstruBalCap
                .EstrCapDescripció = Trim(txtEstrCapDescripció.Text)
                .Desar(LaActual, .EstrCapId, mCostos)
            End With
        End If
        Me.Close()
    End Sub

    'Carregar les dades de dgt.
    Private Sub zCarregarDGV(Optional ByVal xId As Int64 = 0)
        Dim xOle As String
        Dim xMscDades As New OleDbDataAdapter
        Dim xTable As New DataTable
        Dim xOldCurrentRow As Int32 = 0

        If xId = -1 Then    'Quan es refresca després de la modificació no volem que es canviï la línia.
            ' The index has to be captured before DataSource is replaced, because resetting the
            ' binding moves the current row.
            If Not IsNothing(dgv.CurrentRow) Then xOldCurrentRow = dgv.CurrentRow.Index
        End If

        ' The header is reloaded on every refresh, so an unsaved edit in the description box is
        ' replaced by the stored value. This call is outside the Try, so its errors reach the
        ' caller's handler. CInt narrows the Int64 id.
        mClsEstruBalCap.Carregar(LaActual, CInt(mEstrCapId), mCostos)
        lblEstrCapId.Text = mClsEstruBalCap.EstrCapId
        txtEstrCapDescripció.Text = mClsEstruBalCap.EstrCapDescripció

        Dim xPos As Int32
        Try
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            If mCostos Then
                ' The cost-centre columns are aliased to the regular names so that the column
                ' setup, the buttons and zAplicarFormat all use one set of column names.
                xOle = "Select EstrDetCBalanç     As EstrDetBalanç" & _
                         ",  EstrDetCId         As EstrDetId" & _
                         ",      EstrDetCLínia      As EstrDetLínia" & _
                         ",   EstrDetCTipus      As EstrDetTipus" & _
                         ",   EstrDetCCompte     As EstrDetCompte" & _
                         ",  EstrDetCDescripció As EstrDetDescripció" & _
                         ",  EstrDetCImport     As EstrDetImport" & _
                         ",  EstrDetCFormat     As EstrDetFormat" & _
                         ", iif(EstruBalDetC.EstrDetCFormat like '%I%', '*', '') as xInvertirSigne" & _
                         ", iif(EstruBalDetC.EstrDetCFormat like '%O%', '*', '') as xOcultar" & _
                      " From EstruBalDetC" & _
                      " Where EstrDetCBalanç = " & mEstrCapId & _
                      " Order by EstrDetCLínia"
            Else
                xOle = "Select EstruBalDet.*" & _
                       ", iif(EstruBalDet.EstrDetFormat like '%I%', '*', '') as xInvertirSigne" & _
                       ", iif(EstruBalDet.EstrDetFormat like '%O%', '*', '') as xOcultar" & _
                      " From EstruBalDet" & _
                      " Where EstrDetBalanç = " & mEstrCapId & _
                      " Order by EstrDetLínia"
            End If
            xMscDades = New OleDbDataAdapter(xOle, mConn)
            xTable = New DataTable
            xMscDades.Fill(xTable)
            With dgv
                ' The grid is read-only and cannot add or delete rows. Every change goes through
                ' the buttons and is followed by a reload.
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = xTable
                .RowHeadersWidth = 25
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            'Amagar, canviar ordre i descripció de les columnes
            Dim xColumn As DataGridViewColumn
            xPos = 0
            ' The columns are generated from the query, so their order and visibility are set here
            ' by name. Id, header id, import and format stay hidden, and a missing column would
            ' raise an error here.
            xColumn = dgv.Columns("EstrDetId") : xColumn.DisplayIndex = xPos : xColumn.Visible = False : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetBalanç") : xColumn.DisplayIndex = xPos : xColumn.Visible = False : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetLínia") : xColumn.DisplayIndex = xPos : xColumn.Width = 35 : xColumn.HeaderText = Trad(21, "Línia", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetTipus") : xColumn.DisplayIndex = xPos : xColumn.Width = 35 : xColumn.HeaderText = Trad(38, "Tipus", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetCompte") : xColumn.DisplayIndex = xPos : xColumn.Width = 70 : xColumn.HeaderText = Trad(9, "Compte", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetDescripció") : xColumn.DisplayIndex = xPos : xColumn.Width = 200 : xColumn.HeaderText = Trad(10, "Descripció", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("xInvertirSigne") : xColumn.DisplayIndex = xPos : xColumn.Width = 55 : xColumn.HeaderText = Trad("Invertir el signe{ES}Invertir el signo", "", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("xOcultar") : xColumn.DisplayIndex = xPos : xColumn.Width = 55 : xColumn.HeaderText = Trad(3400.343, "Ocultar", False) : xColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetImport") : xColumn.DisplayIndex = xPos : xColumn.Visible = False : xColumn = Nothing
            xPos += 1
            xColumn = dgv.Columns("EstrDetFormat") : xColumn.DisplayIndex = xPos : xColumn.Visible = False : xColumn = Nothing

            ' The connection is closed before reselecting, because the selection only uses the
            ' rows already bound to the grid.
            mConn.Close()
            If xId <> 0 Then
                For Each xRow As DataGridViewRow In dgv.Rows
                    If xId > 0 Then
                        If xRow.Cells("EstrDetId").Value = xId Then
                            dgv.CurrentCell = xRow.Cells("EstrDetLínia")
                            Exit For
                        End If
                    Else
                        If xRow.Index = xOldCurrentRow Then
                            dgv.CurrentCell = xRow.Cells("EstrDetLínia")
                            Exit For
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zAplicarFormat(ByVal xOpció As String)
        Dim xCompte As String

        Try
            Dim xCls As New clsGwEstruBalDet
            For Each xRow As DataGridViewRow In dgv.SelectedRows
                ' The starting format is read from the grid cell, not from the record loaded
                ' below. xCompte holds that format text.
                xCompte = xRow.Cells("EstrDetFormat").Value
                With xCls
                    .Carregar(LaActual, xRow.Cells("EstrDetId").Value, mCostos)
                    Select Case xOpció
                        Case "InvSí"
                            If InStr(xCompte, "I") = 0 Then .EstrDetFormat = "I" & xCompte
                        Case "InvNo"
                            If InStr(xCompte, "I") <> 0 Then .EstrDetFormat = Replace(xCompte, "I", "")
                        Case "OculSí"
                            If InStr(xCompte, "O") = 0 Then .EstrDetFormat = xCompte & "O"
                        Case "OculNo"
                            If InStr(xCompte, "O") <> 0 Then .EstrDetFormat = Replace(xCompte, "O", "")
                    End Select
                    ' The record is saved even when the option leaves its format unchanged.
                    .Desar(LaActual, mCostos, Nothing)
                End With
            Next
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellContentDoubleClick

    End Sub
End Class
