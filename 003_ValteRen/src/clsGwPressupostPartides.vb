''' <summary>
''' Keeps one PressupostPartides row, together with the code and description of its linked Partides
''' row, and writes it back through OleDb. Carregar reads a row by PrePIdAI joined to Partides.
''' Desar and Desar1 update the amount plus either the budget id or the partida id with SQL built
''' from the fields. Crear inserts a row from parId, CrearNouRegistre inserts one for PrePPreId and
''' returns the identity caught by the shared RowUpdated handler, and Eliminar deletes by key.
''' EntraImportNou and RecuperarCodi exchange a code with the frmPressupostPartidesFitxaX form.
''' </summary>
Public Class clsGwPressupostPartides

    Public selId As String
    ''' <summary>
    ''' Read by Crear, which converts it with CLng into the PrePParId of the new row.
    ''' </summary>
    Public parId As String

    Public PrePIdAI As Long ''Id registre
    Public ParCodi As String
    Public ParDesc As String
    Public PrePImport As Double
    Public PrePPreId As Long
    Public PrePParId As Long

    ''''''''''''''''''
    '' CLASSES FILLES
    '' Cap
    ''''''''''''''''''

    Public ClsComptabilitat As clsGwComptabilitat = New clsGwComptabilitat

    ''' <summary>
    ''' Only PrePImport is reset, so when Carregar finds no row the other fields keep their earlier
    ''' values.
    ''' </summary>
    Public Sub Buidar()
        PrePImport = 0
    End Sub

    ''' <summary>
    ''' Reads the row whose PrePIdAI equals xId; an empty id returns right after the amount is
    ''' cleared.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As String, Optional ByVal xConn As OleDb.OleDbConnection = Nothing)

        Dim Conn As New OleDb.OleDbConnection
        Dim Comanda As String
        Dim Ds As OleDb.OleDbDataAdapter
        Dim Dt As DataTable
        Dim DR As DataRow

        Buidar()

        If xId = "" Then Exit Sub

        ClsComptabilitat = xClsComptabilitat

        Try
            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            ' A left join keeps a row whose PrePParId has no match in Partides; ParCodi and
            ' ParDesc then come back null and become "" below.
            Comanda = "SELECT pp.*, ParCodi, ParDesc FROM PressupostPartides pp left join Partides p on pp.PrePParId = p.ParId WHERE PrePIdAI = ?"
            Ds = New OleDb.OleDbDataAdapter(Comanda, Conn)
            ' CLng raises for a non-numeric id; the catch reports it.
            Ds.SelectCommand.Parameters.AddWithValue("@PrePIdAI", CLng(xId))
            Dt = New DataTable
            Ds.Fill(Dt)

            If Dt.Rows.Count > 0 Then
                DR = Dt.Rows(0)
                With DR
                    PrePIdAI = NullToZero(.Item("PrePIdAI"))
                    PrePPreId = NullToZero(.Item("PrePPreId"))
                    PrePParId = NullToZero(.Item("PrePParId"))
                    ParCodi = .Item("ParCodi") & ""
                    ParDesc = .Item("ParDesc") & ""
                    PrePImport = .Item("PrePImport")

                End With
            End If

            Dt.Dispose()
            Ds.Dispose()

            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("clsGWPressupost.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Writes PrePImport and PrePPreId onto the row with key PrePIdAI and returns True only when
    ''' exactly one row changed. An unknown key changes 0 rows and shows a message instead.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Desar = False

        Try
            Dim Conn As OleDb.OleDbConnection
            Dim Cmd As System.Data.OleDb.OleDbCommand
            Dim Comanda As String
            Dim nf As Long

            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If

            '' 2.- obre la base de dades 
            Comanda = "UPDATE PressupostPartides " & _
                "Set PrePImport = " & aSqlPunt(Left(PrePImport, 255)) & ", " & _
                "PrePPreId = " & aSqlPunt(Left(PrePPreId, 255)) & " " & _
                "WHERE PrePIdAI = " & aSqlPunt(Left(PrePIdAI, 20))
            Cmd = New System.Data.OleDb.OleDbCommand(Comanda, Conn)
            nf = Cmd.ExecuteNonQuery()
            If nf = 1 Then
                Desar = True
            Else
                '' error
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) & Trad("No s'ha pogut desar la fitxa de dades del pressupost{ES}No se ha podido guardar la ficha de dades del presupuesto") & fCR(1) & PrePIdAI & fCR(1) & PrePImport, MsgBoxStyle.Exclamation)
            End If

            ' The filled table is disposed straight away; an error in this read still reaches the
            ' catch after the UPDATE has been applied, and Desar keeps the True already set.
            Comanda = "Select pp.*, ParCodi, ParDesc FROM PressupostPartides pp left join Partides p On pp.PrePParId = p.ParId"
            Dim objAdapt40 As OleDb.OleDbDataAdapter
            Dim dtb40 As DataTable
            objAdapt40 = New OleDb.OleDbDataAdapter(Comanda, Conn)
            dtb40 = New DataTable
            objAdapt40.Fill(dtb40)
            dtb40.Dispose()
            objAdapt40.Dispose()

            ' A passed connection is left open for the caller.
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("ERROR  clsGwPressupostPartides.Desar" & fCR(1) & "del Codi " & ParCodi & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Desar, but writes PrePParId instead of PrePPreId together with PrePImport.
    ''' </summary>
    Public Function Desar1(xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Desar1 = False

        Try
            Dim Conn As OleDb.OleDbConnection
            Dim Cmd As System.Data.OleDb.OleDbCommand
            Dim Comanda As String
            Dim nf As Long

            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If

            '' 2.- obre la base de dades 
            Comanda = "UPDATE PressupostPartides " & _
                "Set PrePParId = " & aSqlPunt(Left(PrePParId, 255)) & ", " & _
                "PrePImport = " & aSqlPunt(Left(PrePImport, 255)) & " " & _
                "WHERE PrePIdAI = " & aSqlPunt(Left(PrePIdAI, 20))
            Cmd = New System.Data.OleDb.OleDbCommand(Comanda, Conn)
            nf = Cmd.ExecuteNonQuery()
            If nf = 1 Then
                Desar1 = True
            Else
                '' error
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) & Trad("No s'ha pogut desar la fitxa de dades del pressupost{ES}No se ha podido guardar la ficha de dades del presupuesto") & fCR(1) & PrePIdAI & fCR(1) & PrePImport, MsgBoxStyle.Exclamation)
            End If

            ' As in Desar, this read is disposed at once, and an error here arrives after the
            ' UPDATE has run.
            Comanda = "SELECT * FROM PressupostPartides"
            Dim objAdapt40 As OleDb.OleDbDataAdapter
            Dim dtb40 As DataTable
            objAdapt40 = New OleDb.OleDbDataAdapter(Comanda, Conn)
            dtb40 = New DataTable
            objAdapt40.Fill(dtb40)
            dtb40.Dispose()
            objAdapt40.Dispose()

            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("ERROR  clsGwPressupostPartides.Desar" & fCR(1) & "del Codi " & PrePIdAI & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns True once the DELETE has run, whether or not a row matched, since nf is not checked.
    ''' An empty xId still opens and closes a connection and returns False.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xId As String, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean

        Eliminar = False

        Try
            Dim Conn As OleDb.OleDbConnection

            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If

            If Not xId = "" Then
                Dim Cmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand("Delete From PressupostPartides Where PrePIdAI = " & aSqlString(xId, False), Conn)
                Dim nf As Long = Cmd.ExecuteNonQuery()
                Eliminar = True
            End If

            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwPressupostPartides.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Shared with OnRowUpdated so the identity query runs on the connection that did the insert.
    ''' </summary>
    Private Shared mConexió As System.Data.OleDb.OleDbConnection
    '' ens servirà per conèixer l'Id del registre que acabem de crear
    Private Shared mNewId As Long

    ''' <summary>
    ''' Inserts a row with PrePImport '0.00' and the current PrePPreId, so that field must be set
    ''' before the call. Returns the new PrePIdAI, or 0 when an error is caught.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        CrearNouRegistre = 0

        Try
            Dim dt As DataTable
            Dim dr As DataRow
            Dim Comanda As String
            Dim Ds As OleDb.OleDbDataAdapter
            Dim llBucles(0) As DataColumn

            ClsComptabilitat = xClsComptabilitat

            mConexió = New System.Data.OleDb.OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            '' 1: obtenim els registres 
            Comanda = "Select PrePIdAI From PressupostPartides Order By PrePIdAI"
            Ds = New OleDb.OleDbDataAdapter(Comanda, mConexió)

            '' 2: previ insert 
            Ds.InsertCommand = New OleDb.OleDbCommand("INSERT INTO PressupostPartides (PrePImport, PrePPreId) Values('0.00', " & PrePPreId & ")", mConexió)

            '' 3: afegim 
            dt = New DataTable
            ' The fill supplies the PrePIdAI column that the handler writes the new key into.
            Ds.Fill(dt)
            dr = dt.NewRow
            dt.Rows.Add(dr)

            '' 4: handler
            AddHandler Ds.RowUpdated, AddressOf OnRowUpdated
            ' RowUpdated fires during Update, so mNewId holds the new key when it is read next.
            Ds.Update(dt)

            '' 5: al final tanquem
            CrearNouRegistre = mNewId

            mConexió.Close()

        Catch ex As Exception
            Windows.Forms.MessageBox.Show("ERROR clsGwPressupostPartides.CrearNouRegistre " & fCR(1) & fCR(2) & ex.Message)
        End Try

    End Function


    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDb.OleDbRowUpdatedEventArgs)
        mNewId = 0
        Dim cmdNewID As New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)

        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmdNewID.ExecuteScalar())
            args.Row("PrePIdAI") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Inserts a row holding only PrePParId, taken from parId, and returns True when one row was
    ''' added. Without xConn, xClsComptabilitat must be given because its connection string is read.
    ''' </summary>
    Public Function Crear(Optional ByVal xClsComptabilitat As clsGwComptabilitat = Nothing, Optional ByVal xId As String = Nothing, Optional ByVal xConn As OleDb.OleDbConnection = Nothing) As Boolean

        Crear = False
        Dim valors As String
        Dim Conn As OleDb.OleDbConnection
        Dim nf As Long
        Dim msgVB As String = ""

        Try
            valors = "Insert INTO PressupostPartides (PrePParId) " & _
            "VALUES (?)"

            If IsNothing(xConn) Then
                Conn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                Conn.Open()
            Else
                Conn = xConn
            End If

            Dim Cmd = New OleDb.OleDbCommand(valors, Conn)
            ' CLng raises for an empty or non-numeric parId, and the catch reports it before any
            ' row is inserted.
            Cmd.Parameters.AddWithValue("@PrePParId", CLng(parId))
            nf = Cmd.ExecuteNonQuery()

            If nf = 1 Then
                ''tot correcte
                Crear = True
            Else
                msgVB = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut crear la partida: {ES}No se ha podido crear la partida: ") & PrePIdAI
                MsgBox(msgVB, MsgBoxStyle.Exclamation)

                Crear = False
            End If
            ' Only a connection opened here is closed; a passed one stays open.
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwPressupostPartides.Crear " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Function


    ''' <summary>
    ''' Shows the form modally and returns the value of pbTriat after it closes, in upper case with
    ''' spaces and hyphens removed, e.g. "ab-1 2" becomes "AB12".
    ''' </summary>
    Public Function EntraImportNou() As String

        EntraImportNou = ""

        Dim FitxaX As frmPressupostPartidesFitxaX = New frmPressupostPartidesFitxaX
        ' Cleared first, so the result is "" if nothing sets pbTriat while the dialog is open.
        pbTriat = ""

        With FitxaX
            .txtPreCodi.Text = ""
            .txtPreCodi.ReadOnly = False

            .ShowDialog()
            EntraImportNou = UCase(pbTriat)
            EntraImportNou = Replace(EntraImportNou, " ", "")
            EntraImportNou = Replace(EntraImportNou, "-", "")
        End With
        FitxaX = Nothing

    End Function

    ''' <summary>
    ''' Creates a form instance without showing it, copies its mPrePCodi into mCodi and returns
    ''' mPrePCodi, so the result is whatever a new form holds.
    ''' </summary>
    Public Function RecuperarCodi() As String

        Dim FitxaSubcompte As frmPressupostPartidesFitxaX = New frmPressupostPartidesFitxaX

        With FitxaSubcompte
            .mCodi = .mPrePCodi
            RecuperarCodi = .mPrePCodi
        End With

    End Function

End Class
