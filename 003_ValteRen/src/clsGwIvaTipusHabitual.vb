''' <summary>
''' One VAT type record in TipusIva, keyed by TpIId and looked up by company name and rate.
''' </summary>
Public Class clsGwIvaTipusHabitual
    Public TpIId As Long
    Public TpIRS As String          'Raó social del titular
    Public TpIPercent As Single           'Percentatge
    Public TpIObservacions As String    'Observacions

    ''' <summary>
    ''' Shared between CrearNouRegistre and OnRowUpdated, which has no other way to reach the
    ''' connection of the insert.
    ''' </summary>
    Private Shared mConexió As OleDb.OleDbConnection
    Private Shared mNewId As Long

    Public Sub New()
        'Constructor se crida en crear l'objecte a memória amb Dim Xxx as new 
        'Podem posar-hi el que ens vingui de gust fer sempre que creem un objecte d'aquesta classe
    End Sub

    Public Sub Buidar()
        'Deixa en blanc o zero tots els camps
        TpIId = 0
        TpIRS = ""
        TpIPercent = 0
        TpIObservacions = ""
    End Sub

    Public Sub Cercar_i_Carregar(xClsComptabilitat As clsGwComptabilitat, xRS As String, xPercent As Single,
                                 Optional xConn As OleDb.OleDbConnection = Nothing)
        'Cerca un tipus d'IVA determinat
        'xConn (opcional) és la connexió que s'ha d'utilitzar en aquesta funció, útil en el cas de transaccions.

        Dim T As DataTable
        Dim Rw As DataRow
        Dim Consulta As String
        Dim Adaptador As OleDb.OleDbDataAdapter
        Dim Conn As OleDb.OleDbConnection = New OleDb.OleDbConnection

        ' Clears the fields first. An empty name or no match then leaves TpIId = 0, which Desar
        ' treats as nothing to save.
        Call Buidar() 'Per deixar els camps en blanc i preparar la classe per a carregar un altre registre

        If xRS = "" Then Exit Sub

        Try

            If IsNothing(xConn) Then
                Conn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                Conn.Open()
            Else
                Conn = xConn
            End If

            'Definim la SQL que ha de tenir activa l'adaptador
            Consulta = "SELECT * FROM TipusIva WHERE TpIRS = ? " &
                       "And TpIPercent = " & aSqlPunt(xPercent)

            'Creem l'adaptador
            Adaptador = New OleDb.OleDbDataAdapter(Consulta, Conn)
            ' OleDb parameters are positional, so this value fills the only "?" in the query, the
            ' one on TpIRS.
            Adaptador.SelectCommand.Parameters.AddWithValue("?", xRS)

            T = New DataTable
            Adaptador.Fill(T)   'Omplim la Taula m/d amb les dades de l'adaptador

            If T.Rows.Count > 0 Then   'Si l'adaptador ha retornat alguna fila

                ' If several records share the name and rate, only the first one returned is
                ' loaded.
                Rw = T.Rows(0)      '...carreguem la primera i única fila de la taula

                With Rw
                    TpIId = .Item("TpIId")
                    TpIRS = NullToZero(.Item("TpIRS"))
                    TpIPercent = NullToZero(.Item("TpIPercent"))
                    TpIObservacions = .Item("TpIObservacions") & ""  'Amb "& ''" convertirem de Null a String buid

                End With

            End If

            T.Dispose()         'Alliberem la memòria que havia requerit T
            Adaptador.Dispose() 'Alliberem la memòria que havia requerit Adaptador

            ' Only closes a connection this method opened. A connection passed in by the caller
            ' stays open for its transaction.
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        Catch ex As Exception
            ' Errors are shown, not thrown, so the caller sees the same result as a search with no
            ' match.
            MsgBox("clsGWIvaTipusHabitual.Cercar_i_Carregar" & fCR(1) &
                   xClsComptabilitat.Camí & fCR(2) & ex.Message, vbExclamation)

        Finally
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        End Try

    End Sub

    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
        'Crea un nou registre en TipusIva
        'Retorna el Num que li ha assignat.

        Dim T As DataTable
        Dim Rw As DataRow
        Dim Cls() As DataColumn = New DataColumn(0) {}
        Dim Consulta As String
        Dim Adaptador As OleDb.OleDbDataAdapter

        ' 0 means no record was created. This is also the result when an exception is caught,
        ' since the error is only shown.
        CrearNouRegistre = 0

        Try

            'Creem la connexió == amb la BBDD
            mConexió = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            'Preparem la instrucció per a crear un nou registre
            Consulta = "Select TpIId From TipusIva Order By TpIId"
            Adaptador = New OleDb.OleDbDataAdapter(Consulta, mConexió)

            ' The INSERT has no parameters, so the blank row added below adds nothing to it. Only
            ' TpIRS is set, to an empty string, and the other columns take the database's
            ' defaults.
            Adaptador.InsertCommand = New OleDb.OleDbCommand("INSERT INTO TipusIva (TpIRS) Values('')", mConexió)

            'Ara enllacem la Taula en memòria amb l'Adaptador
            T = New DataTable
            ' Loads every TpIId only to give T its columns, so that NewRow has a TpIId field for
            ' OnRowUpdated to fill.
            Adaptador.Fill(T)

            'Creem el nou registre (row) en la Taula en memòria
            Rw = T.NewRow
            T.Rows.Add(Rw)

            'Actualitzem l'origen de les dades amb la Taula en memòria
            AddHandler Adaptador.RowUpdated, New OleDb.OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            ' The RowUpdated handler must be attached before Update, or mNewId is never set for
            ' this insert.
            Adaptador.Update(T)

            'El nou ID queda memoritzat en mNewId i el fem propi del registre
            CrearNouRegistre = mNewId

            mConexió.Close()

        Catch ex As Exception
            MsgBox("ERROR clsGwIvaTipusHabitual.CrearNouRegistre " & fCR(2) & ex.Message, vbExclamation)

        Finally
            If Not IsNothing(mConexió) Then mConexió.Close()

        End Try

    End Function

    Private Shared Sub OnRowUpdated(sender As Object, args As OleDb.OleDbRowUpdatedEventArgs)
        Dim CmdNewID As OleDb.OleDbCommand

        mNewId = 0 'IMPORTANT fer-ho abans o si no, quan hi ha un error de BBDD (p.ex. al modificar el camp que no és) ens apanyem amb el valor Nou 

        'Preparem la comanda que ha d'obtenir el nou ID
        CmdNewID = New OleDb.OleDbCommand("SELECT @@IDENTITY", mConexió)

        'Mirem que és un ID nou
        If args.StatementType = StatementType.Insert Then
            'Si és nou, la instrucció anterior ens donarà el ID
            mNewId = CInt(CmdNewID.ExecuteScalar)
            ' Writes the new id back into the in-memory row so it matches the record just
            ' inserted.
            args.Row("TpIId") = mNewId
        End If

    End Sub

    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        'Desa els valors de la classe sobre la BBDD segons ID

        Desar = False
        Dim Conn As OleDb.OleDbConnection = New OleDb.OleDbConnection

        Try

            Dim T As DataTable
            Dim Rw As DataRow
            Dim Cls() As DataColumn = New DataColumn(0) {}
            Dim Consulta As String
            Dim Adaptador As OleDb.OleDbDataAdapter
            Dim ComandBuilder As OleDb.OleDbCommandBuilder

            ' TpIId = 0 means the object was never loaded or created. Nothing is written, and the
            ' function returns False.
            If TpIId <> 0 Then

                If IsNothing(xConn) Then
                    Conn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    Conn.Open()
                Else
                    Conn = xConn
                End If

                'Preparem la connexió amb la BBDD
                Consulta = "Select * From TipusIva Where TpIId = " & TpIId
                Adaptador = New OleDb.OleDbDataAdapter(Consulta, Conn)

                'El ComandBuilder construirà el UpdateCommand automàticament
                ComandBuilder = New OleDb.OleDbCommandBuilder(Adaptador)
                ' The generated UPDATE is built from the columns returned by the SELECT above.
                Adaptador.UpdateCommand = ComandBuilder.GetUpdateCommand

                'Creem la Taula en la memòria m/d amb les dades de l'adaptador 
                T = New DataTable
                Adaptador.Fill(T)

                'Si s'ha trobat algun registre...
                If T.Rows.Count > 0 Then
                    'En posem el que hi ha a la primera (i única) fila inclosa de la Taula
                    Rw = T.Rows(0)

                    If Not Rw Is Nothing Then
                        With Rw
                            .Item("TpIRS") = TpIRS
                            .Item("TpIPercent") = TpIPercent
                            .Item("TpIObservacions") = TpIObservacions

                        End With

                        Adaptador.Update(T) 'AQUI passem les dades de la Taula m/m al Disc dur
                        T.AcceptChanges()

                        Desar = True

                    End If

                    T.Dispose()
                    Adaptador.Dispose()

                    If IsNothing(xConn) Then
                        Conn.Close()
                        Conn.Dispose()
                    End If

                End If

            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwIvaTipusHabitual.Desar " & fCR(2) & ex.Message, vbExclamation)

        Finally
            If IsNothing(xConn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        End Try

    End Function

    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, xId As Long,
                             Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        'Elimina un tipus d'IVA determinat segons el seu Id.

        Dim Conn As OleDb.OleDbConnection
        Dim Comanda As OleDb.OleDbCommand
        Dim Consulta As String
        Dim Afectats1 As Long = 0
        Dim Afectats2 As Long = 0

        Eliminar = False
        Try

            If xId <> 0 Then
                'Cal assegurar-nos que l'Id és diferent de zero

                'La instrucció que ha d'executar l'enllaç amb la BBDD serà:
                If IsNothing(xConn) Then
                    Conn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                    Conn.Open()
                Else
                    Conn = xConn
                End If

                Consulta = "Delete From TipusIva Where TpIId = " & xId

                Comanda = New OleDb.OleDbCommand(Consulta, Conn)
                Afectats1 = Comanda.ExecuteNonQuery

                If IsNothing(xConn) Then
                    Conn.Close()
                    Conn.Dispose()
                End If

            End If

            ' Afectats1 stays 0 when xId is 0, so a zero id shows the "could not delete" message
            ' and returns False.
            If Afectats1 <> 0 Then
                'El número de files afectades per l'eliminació hauria de ser 1 (major que zero)
                Eliminar = True 'Ha anat bé, ho comuniquem amb un Eliminar = True

            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) &
                       Trad("No s'ha pogut eliminar el tipus d'Iva Id={ES}No ha se ha podido eliminar el tipo de Iva Id=", "", False) &
                       xId & fCR(1),
                       vbExclamation) 'Algo falla a la instruction SQL

            End If

        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) &
                   Trad("No s'ha pogut eliminar correctament el tipus d'Iva Id={ES}No ha se ha podido eliminar correctamente el tipo de Iva Id=", "", False) &
                   xId & fCR(2) & ex.Message,
                   vbExclamation)

        Finally
            If IsNothing(xConn) AndAlso Not IsNothing(Conn) Then
                Conn.Close()
                Conn.Dispose()
            End If

        End Try

    End Function

End Class
