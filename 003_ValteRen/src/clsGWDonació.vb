' Keeps one Donacions182 record, a donation linked to an AssentDet line, in public fields and
' reads, creates, updates and deletes it in the database whose connection strings
' clsGwComptabilitat supplies. A new record takes two steps: CrearNouRegistre inserts a stub row
' and returns its identity, and Desar then writes the fields to that D182Id, doing nothing while
' D182Id is 0. Carregar, Desar and Eliminar accept an optional open connection, which they use and
' leave open; without one they open and close their own. Carregar also loads the linked AssentDet
' line and the fiscal data into the member objects.
Imports System.Data.OleDb

Public Class clsGWDonació


    '#######################################################################################################################
    '############ D O N A C I O N S   D I N E R A R I E S ###################################################################
    '#######################################################################################################################

    '--------------------------------------------------------------
    '--------------------------------------------------------------
    '  CLASE DONACIONS A ENTITATS ESPECIALS  MODELO 182 CON FORMATO CARA - CRUZ
    '--------------------------------------------------------------
    '--------------------------------------------------------------

    Public D182Id As Long                         'Identificador únic del registre.
    Public D182AsdIdDet As Long                   'Enllaç amb la línia de l'assentament AsdDet

    Public D182Número As Long                     'Número de registre (ha de ser correlatiu)
    Public D182Nom As String                      '           "               Nom del declarat
    Public D182Nif As String                      '           "               Nif del declarat
    Public D182NifRepresLegal As String           '           "               Nif del representant legal, en casos especials 
    Public D182Província As String                '           "               Codi de província de la persona o entitat declarada
    Public D182Clave As String                    'Clave de la donació o aportació:         A:Art.17.1.a Ley 49/2002    B:Art.17.1.b Ley 49/2002         
    Public D182PercentDeducció As Single          '% de deducció que s’aplicarà l’entitat 
    Public D182EnEspècie As Boolean               'S’ha de marcar si s’ha realitzat un donació, aportació o ingrés amb béns que no siguin diners
    Public D182ComunitatAutònoma As String        'Codi de la comunitat autònoma
    Public D182PercentDeduccióComAut As Single    '% de deducció que aplicarà la comunitat autònoma          
    Public D182NaturalesaDelDeclarat As String    'Naturalesa del declarat:
    Public D182Revocació As Boolean               'Indicar si manté la donació o si l’ha revocada: True = Manté la donació / False = revocada
    Public D182RevocacióAny As Integer            'Any de l’exercici fiscal en què es va produir la revocació
    Public D182BéTipus As String                  'Tipus de béns que s’ha fet la donació (1=Béns immobles, 2=Resta de béns, 3=Accions, participacions o valors representatius del capital o patrimoni de Sociedades, 4=Prèstecs)
    Public D182BéIdentificació As String          'Per a béns mobles, S=segona mà, N=Nou, B=Bé declarat anteriorment
    Public D182Observacions As String             '0=Donació a entitats especials

    ''' <summary>
    ''' Replaced by the instance passed to Carregar, CrearNouRegistre or Desar; BuscarNouD182Número
    ''' takes its connection string from here, so it uses the instance the last such call stored, or
    ''' the one created at construction.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat
    Public clsAssentDet As New clsGwAssentDet
    Public clsDadesFiscals As New clsGwDadesFiscals


    ''' <summary>
    ''' Resets only the D182 fields; the three member objects are not touched, so after loading an
    ''' Id that does not exist they still hold whatever they loaded before.
    ''' </summary>
    Public Sub Buidar()
        D182Id = 0
        D182AsdIdDet = 0
        D182Número = 0
        D182Nom = ""
        D182Nif = ""
        D182NifRepresLegal = ""
        D182Província = ""
        D182Clave = ""
        D182PercentDeducció = 0
        D182EnEspècie = False
        D182ComunitatAutònoma = ""
        D182PercentDeduccióComAut = 0
        D182NaturalesaDelDeclarat = ""
        D182Revocació = False
        D182RevocacióAny = 0
        D182BéTipus = ""
        D182BéIdentificació = ""
        D182Observacions = ""
    End Sub


    ''' <summary>
    ''' Sets D182Número to the highest stored number plus one; e.g. stored numbers 1, 2 and 7 give
    ''' 8, and the gap is not filled. If the query fails, D182Número keeps its previous value.
    ''' </summary>
    Public Sub BuscarNouD182Número()
        ' ----------------------------------------------------------------------
        ' BUSCA EL NÚMERO MÉS ALT DE TOTS ELS REGISTRES EXISTENTS I HI SUMA 1
        '-----------------------------------------------------------------------

        Dim vSQL As String
        Dim DadapterLoc As OleDbDataAdapter
        Dim dtbLoc As DataTable
        Dim CampsPK(0) As DataColumn

        Try

            Using mConn As New OleDbConnection(ClsComptabilitat.CadenaConnexióReadOnly)
            mConn.Open()

            vSQL = "SELECT Max(D182Número) AS xNúmero FROM Donacions182"

            DadapterLoc = New OleDbDataAdapter(vSQL, mConn)
            dtbLoc = New DataTable
            DadapterLoc.Fill(dtbLoc)

            ' An aggregate without GROUP BY returns one row even on an empty table, and Max is
            ' then null, which is why an empty table starts numbering at 1.
            If dtbLoc.Rows.Count = 1 Then
                If IsDBNull(dtbLoc.Rows(0)("xNúmero")) Then
                    D182Número = 1
                Else
                    D182Número = dtbLoc.Rows(0)("xNúmero") + 1
                End If
            End If

            mConn.Close()
            End Using

        Catch ex As Exception
            MsgBox("clsGWDonació.BuscarNouD182Número de " & fCR(1) & ClsComptabilitat.NomArxiu & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' The Id arrives as text and is converted with CLng, so a non-numeric Id raises and is
    ''' reported by the Catch with the fields left empty.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As String, Optional xConn As OleDbConnection = Nothing)

        Buidar()
        If xId = "" Then
            Exit Sub
        End If

        ClsComptabilitat = xClsComptabilitat

        Dim mDr As DataRow
        Dim vSQL As String
        Dim mDap As OleDbDataAdapter
        Dim mDt As DataTable
        Dim mConn As New OleDbConnection
        Try

            ' A connection supplied by the caller is borrowed: it must already be open, and this
            ' method never closes it.
            If IsNothing(xConn) Then
                mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                mConn.Open()
            Else
                mConn = xConn
            End If

            vSQL = "SELECT * FROM Donacions182 WHERE D182Id = ?"
            mDap = New OleDbDataAdapter(vSQL, mConn)
            mDap.SelectCommand.Parameters.AddWithValue("?", CLng(xId))
            mDt = New DataTable
            mDap.Fill(mDt)


            If mDt.Rows.Count > 0 Then

                ' After the row's fields are read, the linked AssentDet line and the fiscal data
                ' for D182Nif are loaded on the same connection, so both follow the values just
                ' read.
                mDr = mDt.Rows(0)

                With mDr

                    D182Id = NullToZero(.Item("D182Id"))
                    D182AsdIdDet = NullToZero(.Item("D182AsdIdDet"))
                    D182Número = NullToZero(.Item("D182Número"))
                    D182Nom = .Item("D182Nom") & ""
                    D182Nif = .Item("D182Nif") & ""
                    D182NifRepresLegal = .Item("D182NifRepresLegal") & ""
                    D182Província = .Item("D182Província") & ""
                    D182Clave = .Item("D182Clave") & ""
                    D182PercentDeducció = NullToZero(.Item("D182PercentDeducció"))
                    ' D182EnEspècie and D182Revocació are assigned without a null check, so a null
                    ' in either column raises and stops the load with the later fields still
                    ' empty.
                    D182EnEspècie = .Item("D182EnEspècie")
                    D182ComunitatAutònoma = .Item("D182ComunitatAutònoma") & ""
                    D182PercentDeduccióComAut = NullToZero(.Item("D182PercentDeduccióComAut"))
                    D182NaturalesaDelDeclarat = .Item("D182NaturalesaDelDeclarat") & ""
                    D182Revocació = .Item("D182Revocació")
                    D182RevocacióAny = CInt(NullToZero(.Item("D182RevocacióAny")))
                    D182BéTipus = .Item("D182BéTipus") & ""
                    D182BéIdentificació = .Item("D182BéIdentificació") & ""
                    D182Observacions = .Item("D182Observacions") & ""

                    'Carrega assentament:
                    clsAssentDet.Carregar(D182AsdIdDet, mConn)

                    'Carrega les dades fiscals:
                    clsDadesFiscals.Carregar(xClsComptabilitat, D182Nif, mConn)


                End With

            End If

            mDt.Dispose()
            mDap.Dispose()

            ' Only a connection opened by this method is closed, both here and in the Catch.
            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox("clsGWDonació.Carregar" & fCR(1) & xClsComptabilitat.Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            If IsNothing(xConn) Then
                mConn.Close()
                mConn.Dispose()
            End If
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Shared so that the shared OnRowUpdated handler can reach the connection and pass the new Id
    ''' back; every instance of the class uses these same two values.
    ''' </summary>
    Private Shared mConexió As OleDbConnection
    Private Shared mNewId As Long
    ''' <summary>
    ''' Inserts a row holding only D182Número = 0 and returns the identity the database gave it. The
    ''' existing Ids are filled into a table, one blank row is added, and Update runs the
    ''' InsertCommand for that row, raising RowUpdated, where the Id is read. If an error stops it
    ''' before the Id is taken, it returns 0.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long

        Dim xResult As Long = False
        Dim vSQL As String
        Dim DadapterLoc As OleDbDataAdapter
        Dim dtbLoc As DataTable
        Dim drLoc As DataRow
        Dim CampsPK(0) As DataColumn
        Try

            ClsComptabilitat = xClsComptabilitat

            mConexió = New OleDbConnection(ClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            'CREA EL REGISTRE
            vSQL = "Select D182Id From Donacions182 Order By D182Id"
            DadapterLoc = New OleDbDataAdapter(vSQL, mConexió)

            'Instruccio per insertar un nou registre
            DadapterLoc.InsertCommand = New OleDbCommand("INSERT INTO Donacions182 (D182Número) Values(0)", mConexió)

            'CREA EL DATATABLE DE TREBALL
            dtbLoc = New DataTable
            ' Update sends only rows in the Added state, so the filled rows cause no writes and
            ' exactly one INSERT is run.
            DadapterLoc.Fill(dtbLoc)
            drLoc = dtbLoc.NewRow()
            dtbLoc.Rows.Add(drLoc)
            ' The handler has to be attached before Update, because it runs during Update right
            ' after the INSERT, while mConexió is still open.
            AddHandler DadapterLoc.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            DadapterLoc.Update(dtbLoc)

            'Torna el Id del registre creat
            CrearNouRegistre = mNewId

            mConexió.Close()

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwDonació.Carregar " & fCR(1) & fCR(2) & ex.Message)
            If mConexió IsNot Nothing Then mConexió.Close()
        End Try


    End Function

    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)

        mNewId = 0
        'Comanda Sql per recuperar l'identificador assignat en l'actualització del Datatable
        Dim CmmLoc As OleDbCommand = New OleDbCommand("SELECT @@IDENTITY", mConexió)

        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(CmmLoc.ExecuteScalar())
            args.Row("D182Id") = mNewId
        End If

    End Sub


    ''' <summary>
    ''' Writes the fields to the row with the current D182Id and returns True once Update has run;
    ''' with D182Id 0 or no matching row nothing is written and the result is False. The row is read
    ''' back first, and OleDbCommandBuilder derives the UPDATE from that select, which needs a
    ''' primary key or unique column among the selected columns.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDbConnection = Nothing) As Boolean
        ' -----------------------------
        ' FA L'UPDATE DEL DADACTUAL
        ' -----------------------------

        Dim xResult As Boolean = False
        Dim vSQL As String
        Dim DadapterLoc As OleDbDataAdapter
        Dim dtbLoc As DataTable
        Dim drLoc As DataRow
        Dim mConn As OleDbConnection
        Dim CampsPK(0) As DataColumn

        Try

            ClsComptabilitat = xClsComptabilitat

            If D182Id <> 0 Then

                If IsNothing(xConn) Then
                    mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    mConn.Open()
                Else
                    mConn = xConn
                End If

                vSQL = "Select * From Donacions182 Where D182Id = " & D182Id

                DadapterLoc = New OleDbDataAdapter(vSQL, mConn)

                'Genera sql per update
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(DadapterLoc)
                DadapterLoc.UpdateCommand = cb.GetUpdateCommand()

                'Crea el datatable de treball
                dtbLoc = New DataTable
                DadapterLoc.Fill(dtbLoc)

                If dtbLoc.Rows.Count > 0 Then

                    drLoc = dtbLoc.Rows(0)
                    If Not drLoc Is Nothing Then
                        With drLoc
                            .Item("D182Id") = D182Id
                            .Item("D182AsdIdDet") = D182AsdIdDet
                            .Item("D182Número") = D182Número
                            ' Text values are cut to the column widths with Left; e.g. a
                            ' 45-character D182Nom is stored as its first 40 characters, and
                            ' shorter values pass unchanged.
                            .Item("D182Nom") = Left(D182Nom, 40)
                            .Item("D182Nif") = Left(D182Nif, 9)
                            .Item("D182NifRepresLegal") = Left(D182NifRepresLegal, 9)
                            .Item("D182Província") = Left(D182Província, 2)
                            .Item("D182Clave") = Left(D182Clave, 1)
                            .Item("D182PercentDeducció") = D182PercentDeducció
                            .Item("D182EnEspècie") = D182EnEspècie
                            .Item("D182ComunitatAutònoma") = Left(D182ComunitatAutònoma, 2)
                            .Item("D182PercentDeduccióComAut") = D182PercentDeduccióComAut
                            .Item("D182NaturalesaDelDeclarat") = Left(D182NaturalesaDelDeclarat, 1)
                            .Item("D182Revocació") = D182Revocació
                            .Item("D182RevocacióAny") = D182RevocacióAny
                            .Item("D182BéTipus") = Left(D182BéTipus, 1)
                            .Item("D182BéIdentificació") = Left(D182BéIdentificació, 20)
                            .Item("D182Observacions") = Left(D182Observacions, 100)
                        End With

                        DadapterLoc.Update(dtbLoc)
                        dtbLoc.AcceptChanges()
                        xResult = True
                    End If

                    dtbLoc.Dispose()
                    DadapterLoc.Dispose()

                End If

                If IsNothing(xConn) Then
                    mConn.Close()
                    mConn.Dispose()
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwDonació.Desar " & fCR(1) & fCR(2) & ex.Message)
            If IsNothing(xConn) AndAlso mConn IsNot Nothing Then mConn.Close()
        End Try

        Return xResult


    End Function


    ''' <summary>
    ''' Deletes the donation row by the Id passed in. Then, only if a row was deleted and a positive
    ''' entry-line Id is given, it blanks AsdTipus on that AssentDet line. Returns True once the
    ''' donation row is gone, even when clearing the entry line failed; that failure gets its own
    ''' warning.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xD182Id As Long, xD182AsdIdDet As Long, Optional xConn As OleDbConnection = Nothing) As Boolean

        Dim xResult As Boolean = False
        Dim vSQL As String
        Dim Rows1Affected As Long = 0
        Dim Rows2Affected As Long = 0
        Dim eCmm As OleDbCommand
        Dim mConn As OleDbConnection = Nothing
        Try

            ' With an Id of 0 nothing runs and Rows1Affected stays 0, so the not-deleted warning
            ' is shown and False is returned.
            If xD182Id <> 0 Then

                If IsNothing(xConn) Then
                    mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    mConn.Open()
                Else
                    mConn = xConn
                End If

                'Esborra cas en Donacions182
                vSQL = "Delete From Donacions182 Where D182Id = " & xD182Id
                eCmm = New OleDbCommand(vSQL, mConn)
                Rows1Affected = eCmm.ExecuteNonQuery()

                'Desmarcar assentament a AsdDet
                If Rows1Affected <> 0 And xD182AsdIdDet > 0 Then
                    vSQL = "UPDATE AssentDet Set AsdTipus = '' WHERE AsdIdDet = " & xD182AsdIdDet
                    eCmm = New OleDbCommand(vSQL, mConn)
                    Rows2Affected = eCmm.ExecuteNonQuery()
                End If

                If IsNothing(xConn) Then
                    mConn.Close()
                    mConn.Dispose()
                End If

            End If

            If Rows1Affected <> 0 Then
                xResult = True
                ' A count of 0 here with a positive entry Id means the update found no AssentDet
                ' line with that Id.
                If Rows2Affected = 0 And xD182AsdIdDet > 0 Then
                    MsgBox(Trad(111, "ATENCIÓ !!", False) &
                               fCR(1) &
                               Trad("No s'ha pogut desmarcar l'assentament afectat Id={ES}No se ha podido desmarcar el asiento afectado Id=", "", False) & xD182AsdIdDet & fCR(1), MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) &
                        fCR(1) &
                        Trad("No s'ha pogut eliminar el registre de Donació Id={ES}No ha se ha podido eliminar el registro de Donación Id=", "", False) & xD182Id & fCR(1), MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Closes only a connection this method opened; a connection borrowed from the caller
            ' stays open.
            If IsNothing(xConn) AndAlso mConn IsNot Nothing Then mConn.Close()
            MsgBox(Trad(111, "ATENCIÓ !!", False) &
                           fCR(1) &
                           Trad("No s'ha pogut eliminar correctament el registre de Donació Id={ES}No ha se ha podido eliminar correctamente el registro de Donación Id=", "", False) & xD182Id & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xResult

    End Function


End Class
