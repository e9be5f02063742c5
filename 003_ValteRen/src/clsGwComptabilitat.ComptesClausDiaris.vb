' Reads and updates accounting reference data in an OleDb database: cost-centre and account code
' ranges, cost flags on accounts, the exceptions list, key/value settings in DadesGenerals,
' consolidated-company entries and the journal list. Each method opens its own connection from
' CadenaConnexió or CadenaConnexióReadOnly unless it takes an optional open connection. When a
' caller passes one, the caller owns it and the method leaves it open. Errors are shown in a
' message box rather than thrown, so callers get a default result (empty strings, zero, False or
' Nothing) instead of an exception. Diaris feeds DiariDescripció and DiarisOmplirCombo, which
' match journals by the first two characters of each formatted entry.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class clsGwComptabilitat

    ''' <summary>
    ''' Returns the lowest and highest cost-centre codes, counting only codes whose length equals
    ''' LongitudCentreCostOperatiu; index 0 holds the minimum and index 1 the maximum.
    ''' </summary>
    Public Function CentreMinMax() As String()
        Dim Buida() As String = {"", ""}
        ' Assigning the array to the function name up front means the error path, which has no
        ' Return, still hands back the two empty strings.
        CentreMinMax = Buida
        Dim lConn As OleDbConnection = Nothing
        Try
            Dim lDr As DataRow
            Dim lStr As String
            Dim lDa As OleDbDataAdapter
            Dim lDt As DataTable
            lConn = New OleDbConnection(CadenaConnexió)
            lConn.Open()
            ' The length is concatenated as a number, so a value of 4 gives "Where Len(CenCodi) =
            ' 4".
            lStr = "SELECT Min(CenCodi) AS xMin, Max(CenCodi) AS xMax FROM Centres Where Len(CenCodi) = " & LongitudCentreCostOperatiu
            lDa = New OleDbDataAdapter(lStr, lConn)
            lDt = New DataTable
            lDa.Fill(lDt)
            ' Min and Max over no matching rows still yield one row holding nulls, and appending
            ' "" turns those DBNull values into empty strings, so an empty table gives {"", ""}.
            If lDt.Rows.Count > 0 Then
                lDr = lDt.Rows(0)
                Buida(0) = lDr("xMin") & ""
                Buida(1) = lDr("xMax") & ""
            End If
            lDt.Dispose()
            lDa.Dispose()
            lConn.Close()
            lConn.Dispose()
            Return Buida
        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If Not IsNothing(lConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same minimum and maximum lookup as CentreMinMax, but over every cost-centre code whatever
    ''' its length, and through the read-only connection string.
    ''' </summary>
    Public Function Centre_i_CompteMinMax() As String()

        Dim Buida() As String = {"", ""}
        Centre_i_CompteMinMax = Buida

        Try
            Dim lDR As DataRow
            Dim lStr As String
            Dim lDA As OleDbDataAdapter
            Dim lDT As DataTable
            Dim lConn As New OleDbConnection(CadenaConnexióReadOnly)
            lConn.Open()
            lStr = "SELECT Min(CenCodi) AS xMin, Max(CenCodi) AS xMax FROM Centres"
            lDA = New OleDbDataAdapter(lStr, lConn)
            lDT = New DataTable
            lDA.Fill(lDT)
            If lDT.Rows.Count > 0 Then
                lDR = lDT.Rows(0)
                Buida(0) = lDR("xMin") & ""
                Buida(1) = lDR("xMax") & ""
            End If
            lDT.Dispose()
            lDA.Dispose()
            lConn.Close()
            lConn.Dispose()
            Return Buida
        Catch ex As Exception
            MessageBox.Show("ERROR buscant el primer i últim Compte de Centre de cost de la Taula 'Centres' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes every row of Centres and returns how many were removed; returns 0 if the delete
    ''' fails.
    ''' </summary>
    Public Function CentresEliminarTots() As Long
        Dim lNum As Long = 0
        Try
            Dim lConn As New OleDbConnection(CadenaConnexió)
            Dim lStr As String
            lConn.Open()
            lStr = "Delete From Centres"
            Dim lCmd As New OleDbCommand(lStr, lConn)
            lNum = lCmd.ExecuteNonQuery
            lConn.Close()
            lConn.Dispose()
        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return lNum
    End Function

    ''' <summary>
    ''' Returns the lowest and highest account codes in Comptes; the array stays {"", ""} when the
    ''' table is empty or the query fails.
    ''' </summary>
    Public Function CompteMinMax() As String()
        Dim Buida() As String = {"", ""}
        CompteMinMax = Buida
        Dim lConn As OleDbConnection
        Try
            lConn = New OleDbConnection(CadenaConnexió)
            lConn.Open()
            Dim lStr As String
            Dim lDa As OleDbDataAdapter
            Dim lDt As DataTable
            lStr = "SELECT Min(Comptes.ComCodi) AS xMin, Max(Comptes.ComCodi) AS xMax FROM Comptes"
            lDa = New OleDbDataAdapter(lStr, lConn)
            lDt = New DataTable
            lDa.Fill(lDt)
            If lDt.Rows.Count > 0 Then
                Dim lDr As DataRow = lDt.Rows(0)
                Buida(0) = lDr("xMin") & ""
                Buida(1) = lDr("xMax") & ""
            End If
            lDt.Dispose()
            lDa.Dispose()
            lConn.Close()
            lConn.Dispose()
            Return Buida
        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites ComCostos on every account row to the result of the comparison, so it also clears
    ''' the flag on rows that no longer qualify; the return value is the number of rows updated.
    ''' </summary>
    Public Function ComptesAssignarCostosGrups6i7() As Integer
        Dim lNum As Integer = 0
        Try
            Dim lConn As New OleDbConnection(CadenaConnexió)
            Dim lStr As String
            lConn.Open()
            ' Codes compare as text, so any code starting with 6 or 7 passes the range test, and
            ' only codes whose length equals the first level count qualify. With Nivells(0) = 3,
            ' "600" and "799" become True, while "6000" and "570" become False.
            lStr = "Update Comptes Set ComCostos = ( ComCodi>='6' And ComCodi<'8' And Len(ComCodi)=" & LaActual.Nivells(0) & ")"
            Dim lCmd As New OleDbCommand(lStr, lConn)
            lNum = lCmd.ExecuteNonQuery
            lConn.Close()
            lConn.Dispose()
        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return lNum
    End Function

    ''' <summary>
    ''' Clears the cost flag only on rows where it is currently set, so the returned count is the
    ''' number of accounts that had it.
    ''' </summary>
    Public Function ComptesDesassignarCostosTots() As Integer
        Dim lNum As Integer = 0
        Try
            Dim lConn As New OleDbConnection(CadenaConnexió)
            Dim lStr As String
            lConn.Open()
            lStr = "Update Comptes Set ComCostos = False Where ComCostos"
            Dim lCmd As New OleDbCommand(lStr, lConn)
            lNum = lCmd.ExecuteNonQuery
            lConn.Close()
            lConn.Dispose()
        Catch ex As Exception
            MsgBox("clsGwComptabilitat  " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return lNum
    End Function

    ''' <summary>
    ''' Fills the Excepcionals array from the Excepcionals table in type-then-account order; uses
    ''' the caller's open connection when one is given.
    ''' </summary>
    Public Sub ExcepcionalsCarregar(Optional xConn As OleDbConnection = Nothing)
        Dim lConn As New OleDbConnection
        Try
            Dim lStr As String
            lStr = "Select * from Excepcionals Order by ExcTipus, ExcCompte"
            If IsNothing(xConn) Then
                lConn = New OleDbConnection(CadenaConnexióReadOnly)
                lConn.Open()
            Else
                lConn = xConn
            End If
            Dim lDa As New OleDbDataAdapter(lStr, lConn)
            Dim lDt As New DataTable
            Dim i As Integer = 0
            ' Slots 0 to 99 are blanked first so entries from an earlier load cannot survive a
            ' shorter list.
            For i = 0 To 99
                Excepcionals(i) = ""
            Next
            lDa.Fill(lDt)
            If lDt.Rows.Count > 0 Then
                i = 0
                ' The index moves on for every row, even when a row is skipped, so slot i always
                ' matches row i of the ordered result and a blank type leaves its slot empty.
                For Each lRow In lDt.Rows
                    If lRow("ExcTipus") & "" <> "" Then
                        ' The type is padded or cut to exactly three characters before the account
                        ' is appended; type "AB" with account "6000" becomes "AB 6000".
                        Excepcionals(i) = Left(lRow("ExcTipus") & Space(3), 3) & lRow("ExcCompte")
                    End If
                    i = i + 1
                Next
            End If
            lDt.Clear()
            lDt.Dispose()
            lDa.Dispose()
            ' Only a connection this method opened is closed; a connection passed in by the caller
            ' stays open for further use.
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("ClsGwComptabilitat.ExcepcionalsCarregar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' DEFECTE PER DIFERENT FORMAT DE STRINGS DE SQLSERVER I LES TAULES ACCESS, EN ACCESS ES POSA -1 I A SQLSERVER TRUE O 1 !!!!!!!!
    ''' </summary>
    ''' <param name="xClau">clau a desar a la taula DadesGenerals. Si coincideix amb un dels valor que han de ser CheckBox en l'aplicació GWv3 es tracta com a tal</param>
    ''' <param name="xValor">valor a desar</param>
    ''' <param name="xConn">conexió MDB oberta. En el cas de desar les dades de l'aplicatiu es passa la mateixa conexió que en aquest moment es farà servir: la que s'estigui utilitzant l'aplicació</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DesarClau(ByVal xClau As String, ByVal xValor As String, Optional xConn As OleDbConnection = Nothing) As Boolean

        ' Update-or-insert of one key in DadesGenerals. The key is matched without regard to case,
        ' and a row is inserted when the update finds no match; returns True only when exactly one
        ' row was written.
        Dim lStr As String
        Dim lDa As New OleDbDataAdapter()
        Dim lConn As OleDbConnection = Nothing

        Dim lNumRegistres As Long
        Dim lValor As String = ""    'Valor posat a Access 97 per a evitar que falli quan es tracta d'un valor lògic. Com que a Access el valor de True és -1 ..... 
        Try
            Select Case xClau

                ' These keys hold check-box states and are stored as the quoted text '-1' or '0'
                ' rather than as a normal string value.
                Case "DadConsolidació", "DadEuro", "DadOpCarCli", "DadOpCost", "DadOpDivi", "DadOpDona182", "DadOpIrpf", "DadOpIva", "DadOpMultiDiari", "DadOpRecents", "DadOpSII", "DadOpVenCli", "DadOpVenPro"
                    'CheckBox. el seu valor es passa a la variable lValor posant-ho entre cometes, però s'ha de comprovar que no que sigui un false o un 0 
                    Select Case UCase(xValor)
                        Case "TRUE"
                            lValor = "'-1'"
                        Case "FALSE", "0"
                            lValor = "'0'"
                        Case Else
                            lValor = "'-1'"
                    End Select


                    'Propis cada tipus d'SGBD: SqlServer, Access, Foxpro, ....    Propis de l'aplicació: GestworkcAdmin, Gestwork Wms, Gestwork Crm, ....
                Case Else
                    ' Other keys go through aSqlString, whose result is concatenated straight into
                    ' the SQL below.
                    lValor = aSqlString(xValor, False)
            End Select

            If IsNothing(xConn) Then
                lConn = New OleDbConnection(CadenaConnexió)   ' aquesta funció actualitza i posa als valors en els quals ha de treballar l'instància del Manager. El reposa, no la utilitza. 
                lConn.Open()
            Else
                lConn = xConn
            End If

            'Access
            lStr = "UPDATE DadesGenerals SET DadValor = " & lValor & " Where UCase(DadClau) = ?"     'només actualitza si ja existerix la instrucció 
            lDa.UpdateCommand = New OleDbCommand(lStr, lConn)
            lDa.UpdateCommand.Parameters.AddWithValue("DadClau", UCase(xClau))
            lNumRegistres = lDa.UpdateCommand.ExecuteNonQuery()
            ' Any row count other than one, including zero, falls through to the insert.
            If lNumRegistres = 1 Then
                DesarClau = True
            Else
                'Insereix si no existeix encara
                lStr = "INSERT INTO DadesGenerals (DadClau, DadValor) VALUES (" & aSqlString(xClau, False) & ", " & lValor & ")"
                lDa.InsertCommand = New OleDbCommand(lStr, lConn)
                lNumRegistres = lDa.InsertCommand.ExecuteNonQuery()
                If lNumRegistres = 1 Then
                    DesarClau = True
                Else
                    Dim lMsg As String
                    If Idioma = "CA" Or Idioma = "AN" Then
                        lMsg = "Error desant la clau '" & xClau & "'" & fCR(1) & "Amb el valor '" & xValor & "'"
                    Else
                        lMsg = "Error guardando la clave '" & xClau & "'" & fCR(1) & "con el valor '" & xValor & "'"
                    End If
                    MsgBox(lMsg, MsgBoxStyle.Exclamation)
                End If
            End If
            ' A connection supplied by the caller is left open; only one opened here is closed.
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        Catch ex As Exception
            Dim lTitol As String
            lTitol = ex.Message
            MsgBox(lTitol, MsgBoxStyle.OkOnly)
            If IsNothing(xConn) AndAlso Not IsNothing(lConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored DadValor for a key, or an empty string when the key is absent or the read
    ''' fails; the key is matched with an exact equality test.
    ''' </summary>
    Public Function LlegirClau(xClau As String, Optional xConn As OleDbConnection = Nothing) As String
        Dim lValor As String = ""
        Dim lCmd As OleDbCommand
        Dim lStr As String
        Dim lConn As OleDbConnection
        ' The connection is opened before the Try, so a failure to open it reaches the caller as
        ' an exception instead of a message box.
        If IsNothing(xConn) Then
            lConn = New OleDbConnection(CadenaConnexió)
            lConn.Open()
        Else
            lConn = xConn
        End If
        Try
            lStr = "SELECT Dadvalor FROM DadesGenerals where DadClau=" & aSqlString(xClau, False)
            lCmd = New OleDbCommand(lStr, lConn)
            ' ExecuteScalar returns Nothing when no row matches, and appending "" turns that, or a
            ' DBNull value, into an empty string.
            lValor = lCmd.ExecuteScalar & ""
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox("LlegirClau" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
        Return lValor
    End Function

    ''' <summary>
    ''' Replaces every row of a table with the rows of the table of the same name in another Access
    ''' database file; returns True once the insert has run and False otherwise.
    ''' </summary>
    Public Function CopiarTaula(xNomTaula As String, xCamiOrigen As String, xContrasenya As String, Optional xConn As OleDbConnection = Nothing) As Boolean
        Dim lRecAfectats As Integer = -1
        Dim lCmd As OleDbCommand
        Dim lStr As String
        Dim lConn As OleDbConnection
        ' An empty password is replaced by a fixed default before the external reference is built.
        If xContrasenya = "" Then xContrasenya = "pwd"
        ' The bracketed prefix is Access SQL syntax for reading a table from another database file
        ' given its path and password, without linking it.
        Dim lDbNom As String = "[;DATABASE=" & xCamiOrigen & ";PWD=" & xContrasenya & "]." & xNomTaula
        If IsNothing(xConn) Then
            lConn = New OleDbConnection(CadenaConnexió)
            lConn.Open()
        Else
            lConn = xConn
        End If
        Try
            ' Existing rows are removed first so the copy fully replaces the local contents
            ' instead of adding to them.
            lStr = "DELETE * FROM " & xNomTaula
            lCmd = New OleDbCommand(lStr, lConn)
            lRecAfectats = lCmd.ExecuteScalar
            If lRecAfectats < 0 Then
                MsgBox("CopiarTaula_EliminarTaula" & fCR(2) & Trad("Error eliminant la taula {ES} Error eliminando la tabla ", "", False) & xNomTaula, MsgBoxStyle.Exclamation)
                Exit Function
            End If
            ' The insert copies columns with SELECT *, so both tables must have matching column
            ' layouts.
            lStr = String.Format("INSERT INTO [{0}] SELECT * FROM {1}", xNomTaula, lDbNom)
            lCmd = New OleDbCommand(lStr, lConn)
            lRecAfectats = -1
            lRecAfectats = lCmd.ExecuteNonQuery()
            CopiarTaula = True
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' desa a la taula DadesGenerals la llista de Consolidades que hi ha a la collecció xConsolidades de l'objecte
    '''  a les variables xClau i ValorX
    ''' s'utilitza en quan se n'afegeix, se n'elimina, o es modifica una documentació
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DesarClausConsolidadaColecció(ByVal xConsolidades As Collection) As Boolean
        ' Rewrites all DadConsolidada rows from the given 1-based collection and keeps the
        ' in-memory Consolidades collection in step with what is stored.
        Dim lOk As Boolean = False
        Dim lConn As New OleDbConnection()
        Try
            Dim lNumRegistres As Long
            Dim lStr As String
            Dim lValor As String = ""
            lConn = New OleDbConnection(CadenaConnexió)
            lConn.Open()

            'ELIMINATS. QUEDEN GUARDATS A LA COL.LECCIÓ CONSOLIDADES
            lStr = "DELETE From DadesGenerals Where UCase(DadClau) = UCase('DadConsolidada')"
            Dim lCmd As New OleDbCommand(lStr, lConn)
            lNumRegistres = lCmd.ExecuteNonQuery

            Consolidades.Clear()

            'AFEGITS o MODIFICATS
            Dim i As Byte
            For i = 1 To xConsolidades.Count
                Consolidades.Add(xConsolidades(i))
                ' Each value gets a three-digit position prefix so the stored order can be
                ' rebuilt; item 1 "ACME" is stored as "001ACME" and item 12 as "012…".
                lValor = Right("000" & i, 3) & xConsolidades(i)
                lStr = "INSERT INTO DadesGenerals (DadClau, DadValor) VALUES ('DadConsolidada', " & aSqlString(lValor, False) & ")"
                lCmd = New OleDbCommand(lStr, lConn)
                lNumRegistres = lCmd.ExecuteNonQuery
            Next i
            lOk = True
            lConn.Close()
        Catch ex As Exception
            MsgBox("DesarClausConsolidadaColecció" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If lConn.State = ConnectionState.Open Then
                lConn.Close()
            End If
        End Try
        Return lOk
    End Function

    ''' <summary>
    ''' Returns the full "Id - Description" text of a journal. An empty id gives the main-journal
    ''' label, and an id with no match comes back unchanged.
    ''' </summary>
    Public Function DiariDescripció(xDiaId As String) As String
        DiariDescripció = xDiaId
        Try
            Dim lDiaris() As String
            lDiaris = Diaris()
            If xDiaId = "" Then
                DiariDescripció = "  -  Principal"
            ElseIf Not IsNothing(lDiaris) Then
                For Each lDia In lDiaris
                    ' Matching compares the first two characters of each entry, trimmed, with the
                    ' trimmed id, so id "A" matches the entry "A  - Vendes".
                    If Trim(Left(lDia, 2)) = Trim(xDiaId) Then Return lDia
                Next
            End If
        Catch ex As Exception
            MsgBox("DiarisDescripció" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Returns one formatted entry per row of Diaris in DiaId order, or Nothing when the table is
    ''' empty or cannot be read.
    ''' </summary>
    Public Function Diaris() As String()
        Dim lDiaris() As String = Nothing
        Dim I As Integer = 0
        Dim lConn As OleDbConnection = Nothing
        Try
            lConn = New OleDbConnection(CadenaConnexióReadOnly)
            lConn.Open()
            Dim lStr As String = "SELECT * FROM Diaris ORDER BY DiaId"
            Dim lDa As New OleDbDataAdapter(lStr, lConn)
            Dim lDt As New DataTable
            lDa.Fill(lDt)
            If lDt.Rows.Count > 0 Then
                ReDim lDiaris(lDt.Rows.Count - 1)

                For Each lDr As DataRow In lDt.Rows
                    ' LSet pads or cuts the id to two characters so descriptions line up; id "A"
                    ' with description "Vendes" becomes "A  - Vendes".
                    lDiaris(I) = LSet(lDr("DiaId") & "", 2) & " - " & lDr("DiaDescripció")
                    I += 1
                Next
            End If
            Diaris = lDiaris
            lDt.Dispose()
            lDa.Dispose()
            lConn.Close()
            lConn.Dispose()
        Catch ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'Diaris' de " & fCR(1) & Camí & fCR(2) & ex.Message)
            If Not IsNothing(lConn) Then
                lConn.Close()
                lConn.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Counts the rows of Diaris, but only when the multi-journal option is on; otherwise it
    ''' returns 0 without touching the database.
    ''' </summary>
    Public Function DiarisAddicionalsQuants() As Integer
        Dim lNum As Integer = 0
        Try
            If LaActual.OpcióMultiDiari Then
                Dim lConn As New OleDbConnection(CadenaConnexió)
                lConn.Open()
                Dim lStr As String = "SELECT * FROM Diaris"
                Dim lDa As New OleDbDataAdapter(lStr, lConn)
                Dim lDt As New DataTable
                lDa.Fill(lDt)
                lNum = lDt.Rows.Count
                lDt.Dispose()
                lDa.Dispose()
                lConn.Close()
                lConn.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'Diaris' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
        Return lNum
    End Function

    ''' <summary>
    ''' Resets the combo to the main-journal entry alone and disabled; with the multi-journal option
    ''' on, it also lists every journal, selects the active one and enables the combo.
    ''' </summary>
    Public Sub DiarisOmplirCombo(xCombo As ComboBox)
        Try
            xCombo.Items.Clear()  'Canvi 21/04/2021 estava mal posat. Combo.Items No Combo.Clear() i referenciava al del formulari en cas de fer-hi més
            xCombo.Items.Add("  -  Principal")
            xCombo.Text = xCombo.Items.Item(0)
            xCombo.Enabled = False
            If Me.OpcióMultiDiari Then
                Dim lDiaris() As String
                lDiaris = Diaris()
                ' When no journals can be read, the combo is left showing only the disabled main
                ' entry.
                If IsNothing(lDiaris) Then
                    Exit Sub
                End If
                For Each lDiari In Diaris()
                    xCombo.Items.Add(lDiari)
                    ' The active journal is recognised by the first two characters of the entry,
                    ' in the same way as in DiariDescripció; if none matches, the main entry stays
                    ' selected.
                    If Me.DiariActiuId = Trim(Left(lDiari, 2)) Then xCombo.Text = lDiari
                Next
                xCombo.Enabled = True
            End If
        Catch ex As Exception
            MsgBox("DiarisOmplirCombo" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
