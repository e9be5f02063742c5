' Keeps one PreAssentDet line, linked to a PreAssentCap header by PreAsdIdCap, in public fields
' and moves it to and from the database over OLE DB. CrearNouRegistre inserts a line holding only
' the header id and returns the new key. The shared OnRowUpdated handler reads that key on the
' shared connection mConn. Carregar fills the fields, and Desar rewrites every column by
' PreAsdIdDet. Amount, account and debit/credit values are kept as strings.
Imports System.Data.OleDb

Public Class clsGwAssentPredDet

    Public PreAsdIdDet As Long
    Public PreAsdIdCap As Long
    Public PreAsdLínia As Long
    Public PreAsdCompte As String
    Public PreAsdCentreCost As String
    Public PreAsdDH As String
    Public PreAsdDescripció As String
    Public PreAsdControl As String
    Public PreAsdImport As String
    Public PreAsdIdDivisa As String
    Public PreAsdImportDivisa As String

    ''' <summary>
    ''' These are shared so that the shared OnRowUpdated handler can query the connection opened by
    ''' CrearNouRegistre and return the key through mNewId.
    ''' </summary>
    Private Shared mConn As OleDbConnection
    Private Shared mNewId As Long


    ''' <summary>
    ''' PreAsdIdDet is not reset here, so after clearing, Desar still targets the last loaded or
    ''' assigned line.
    ''' </summary>
    Public Sub Buidar()
        PreAsdIdCap = 0
        PreAsdLínia = 0
        PreAsdCompte = ""
        PreAsdCentreCost = ""
        PreAsdDH = ""
        PreAsdDescripció = ""
        PreAsdControl = ""
        PreAsdImport = ""
        PreAsdIdDivisa = ""
        PreAsdImportDivisa = ""
    End Sub

    ''' <summary>
    ''' Returns the new PreAsdIdDet, or 0 on any error. The header id goes into the INSERT as a
    ''' quoted literal, and the other columns take the table defaults.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat, xIdCap As Long) As Long

        CrearNouRegistre = 0
        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()
            Dim daPreAssentDet As New System.Data.OleDb.OleDbDataAdapter("Select PreAsdIdDet From PreAssentDet", mConn)
            daPreAssentDet.InsertCommand = New System.Data.OleDb.OleDbCommand("INSERT INTO PreAssentDet (PreAsdIdCap) Values('" & xIdCap & "')", mConn)
            Dim drPreAssentDet As DataRow
            Dim tbPreAssentDet As New DataTable
            ' The existing ids come back unchanged, so Update sends only the added row, through
            ' InsertCommand.
            daPreAssentDet.Fill(tbPreAssentDet)
            drPreAssentDet = tbPreAssentDet.NewRow()
            tbPreAssentDet.Rows.Add(drPreAssentDet)
            ' The handler must be attached before Update, since it sets mNewId during Update.
            AddHandler daPreAssentDet.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            daPreAssentDet.Update(tbPreAssentDet)

            CrearNouRegistre = mNewId
            mConn.Close()
        Catch ex As Exception
            If mConn IsNot Nothing Then mConn.Close()
            MsgBox("ERROR clsGwAssentPredDet.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    Private Shared Sub OnRowUpdated(sender As Object, args As OleDbRowUpdatedEventArgs)
        ' Only perform this event block for INSERT commands.
        mNewId = 0
        Dim sql As String = "SELECT @@IDENTITY"
        Dim cmd1 As OleDbCommand = New OleDbCommand(sql, mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd1.ExecuteScalar())
            args.Row("PreAsdIdDet") = mNewId
        End If
    End Sub


    ''' <summary>
    ''' PreAsdIdCap and PreAsdLínia are rewritten as well, so changing them before saving moves the
    ''' line to another header or position. Returns True only when exactly one row matched.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Desar = False
        Dim myConn As OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand
            Dim strSql As String
            Dim ilin As Long
            strSql = "UPDATE PreAssentDet Set PreAsdIdCap = " & aSqlPunt(PreAsdIdCap) & "," & _
                " PreAsdLínia = " & aSqlPunt(PreAsdLínia) & "," & _
                " PreAsdCompte = " & aSqlString(PreAsdCompte, False) & "," & _
                " PreAsdCentreCost = " & aSqlString(PreAsdCentreCost, False) & "," & _
                " PreAsdDH = " & aSqlString(PreAsdDH, False) & "," & _
                " PreAsdDescripció = " & aSqlString(PreAsdDescripció, False) & "," & _
                " PreAsdControl = " & aSqlString(PreAsdControl, False) & "," & _
                " PreAsdImport = " & aSqlString(PreAsdImport, False) & "," & _
                " PreAsdIdDivisa = " & aSqlString(PreAsdIdDivisa, False) & "," & _
                " PreAsdImportDivisa = " & aSqlString(PreAsdImportDivisa, False) & _
                " WHERE PreAsdIdDet = " & aSqlPunt(PreAsdIdDet)

            myConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            myConn.Open()
            cmd = New System.Data.OleDb.OleDbCommand(strSql, myConn)
            ilin = cmd.ExecuteNonQuery
            If ilin = 1 Then
                Desar = True
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar l'assentament predefinit{ES}No se ha podido guardar el asiento predefinido", "", False) & ".  AscIdcap = " & PreAsdIdDet, MsgBoxStyle.Exclamation)
            End If
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            If myConn IsNot Nothing Then myConn.Dispose()
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar l'assentament predefinit{ES}No se ha podido guardar el asiento predefinido", "", False) & ".  PreAscIdcap = " & PreAsdIdDet & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Function

    ''' <summary>
    ''' Fields are cleared first. An id of 0 returns before querying. If no row is found,
    ''' PreAsdIdDet keeps its earlier value.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)

        Buidar()
        Dim myConn As OleDbConnection = Nothing
        Try
            If xId = 0 Then Exit Sub
            myConn = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            myConn.Open()
            Dim daPreAssentDet As OleDbDataAdapter
            Dim tb As DataTable
            Dim dr As DataRow
            Dim strSql As String
            strSql = "SELECT * FROM PreAssentDet Where PreAsdIdDet = " & xId
            daPreAssentDet = New OleDbDataAdapter(strSql, myConn)
            tb = New DataTable
            daPreAssentDet.Fill(tb)
            If tb.Rows.Count > 0 Then
                dr = tb.Rows(0)
                If Not dr Is Nothing Then
                    With dr
                        PreAsdIdDet = .Item("PreAsdIdDet")
                        ' The key, header id and line number are assigned directly, while the text
                        ' columns pass through concatenation with an empty string so that nulls
                        ' become empty strings.
                        PreAsdIdCap = .Item("PreAsdIdCap")
                        PreAsdLínia = .Item("PreAsdLínia")
                        PreAsdCompte = .Item("PreAsdCompte") & ""
                        PreAsdCentreCost = .Item("PreAsdCentreCost") & ""
                        PreAsdDH = .Item("PreAsdDH") & ""
                        PreAsdDescripció = .Item("PreAsdDescripció") & ""
                        PreAsdControl = .Item("PreAsdControl") & ""
                        PreAsdImport = .Item("PreAsdImport") & ""
                        PreAsdIdDivisa = .Item("PreAsdIdDivisa") & ""
                        PreAsdImportDivisa = .Item("PreAsdImportDivisa") & ""

                    End With
                End If
            End If
            tb.Dispose()
            daPreAssentDet.Dispose()
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            If myConn IsNot Nothing Then myConn.Dispose()
            MessageBox.Show("ERROR clsGwAssentPredDet.Carregar " & fCR(2) & ex.Message)
        End Try
    End Sub
End Class
