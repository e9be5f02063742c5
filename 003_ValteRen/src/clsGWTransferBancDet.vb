''' <summary>
''' Classe per a guardar les dades del detall d'una transferència bancària
''' </summary>
Public Class clsGWTransferBancDet

    ''' <summary>
    ''' Key of the row in TransferBancDet. Carregar fills it from the row it reads, but Desar
    ''' updates the row named by its xId argument, not by this field.
    ''' </summary>
    Public TrBnDetId As Long
    ''' <summary>
    ''' Id of the header record. Desar reloads that header through this value so that it can update
    ''' the header's import.
    ''' </summary>
    Public TrBnDetTrBnCapId As Long
    ''' <summary>
    ''' After the detail row is read, Carregar passes this value to ClsVencimPaga.Carregar, which
    ''' loads the linked payment.
    ''' </summary>
    Public TrBnDetVenPagId As Long
    Public TrBnDetNom As String
    Public TrBnDetIBAN As String
    Public TrBnDetBIC As String
    Public TrBnDetImport As Double
    Public TrBnDetConcepte As String
    Public ClsVencimPaga As New clsGwVencimPaga
    Public ClsComptabilitat As New clsGwComptabilitat
    Private Shared mConn As OleDb.OleDbConnection
    Private Shared mNewId As Long

    ''' <summary>
    ''' Resets only the eight column fields. ClsVencimPaga and ClsComptabilitat keep the objects
    ''' they already hold.
    ''' </summary>
    Public Sub Buidar()

        TrBnDetId = 0
        TrBnDetTrBnCapId = 0
        TrBnDetVenPagId = 0
        TrBnDetNom = ""
        TrBnDetIBAN = ""
        TrBnDetBIC = ""
        TrBnDetImport = 0
        TrBnDetConcepte = ""

    End Sub

    ''' <summary>
    ''' Clears the fields, stores the accounting object, then reads one row through the read-only
    ''' connection string. If xId is 0, it returns with the fields cleared and ClsVencimPaga is not
    ''' reloaded. If no row matches, the fields stay cleared and ClsVencimPaga.Carregar is called
    ''' with 0.
    ''' </summary>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As Long)

        Buidar()

        ClsComptabilitat = xClsComptabilitat

        Try
            If xId = 0 Then Exit Sub

            Using conn As New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            conn.Open()

            Dim Str As String = "SELECT * FROM TransferBancDet Where TrBnDetId = " & xId
            Dim dad As New OleDb.OleDbDataAdapter(Str, conn)
            Dim dt As New DataTable
            dad.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim DR As DataRow = dt.Rows(0)
                If DR Is Nothing = False Then
                    With DR

                        TrBnDetId = NullToZero(.Item("TrBnDetId"))
                        TrBnDetTrBnCapId = NullToZero(.Item("TrBnDetTrBnCapId"))
                        TrBnDetVenPagId = NullToZero(.Item("TrBnDetVenPagId"))
                        ' Appending "" makes a DBNull column give an empty string instead of
                        ' failing the assignment.
                        TrBnDetNom = .Item("TrBnDetNom") & ""
                        TrBnDetIBAN = .Item("TrBnDetIBAN") & ""
                        TrBnDetBIC = .Item("TrBnDetBIC") & ""
                        TrBnDetImport = NullToZero(.Item("TrBnDetImport"))
                        TrBnDetConcepte = .Item("TrBnDetConcepte") & ""

                    End With
                End If
            End If

            dt.Dispose()
            dad.Dispose()
            ' This must come after the row is read, because it uses the TrBnDetVenPagId just
            ' loaded.
            ClsVencimPaga.Carregar(xClsComptabilitat, TrBnDetVenPagId)
            conn.Close()
            End Using

        Catch ex As Exception
            ' The error is shown, not rethrown, so the caller keeps whatever fields were set
            ' before the failure.
            MessageBox.Show("ERROR clsGWTransferBancDet.Carregar " & fCR(2) & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only updates an existing row; it never inserts. The result starts as False and becomes True
    ''' only when exactly one row was affected.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As Long)

        Desar = False

        Try
            Dim Str As String = "UPDATE TransferBancDet SET TrBnDetTrBnCapId = " & aSqlPunt(TrBnDetTrBnCapId) &
                                ", TrBnDetVenPagId = " & aSqlPunt(TrBnDetVenPagId) &
                                ", TrBnDetNom = " & aSqlString(TrBnDetNom, False) &
                                ", TrBnDetIBAN = " & aSqlString(TrBnDetIBAN, False) &
                                ", TrBnDetBIC = " & aSqlString(TrBnDetBIC, False) &
                                ", TrBnDetImport = " & aSqlPunt(TrBnDetImport) &
                                ", TrBnDetConcepte = " & aSqlString(TrBnDetConcepte, False) &
                                " Where TrBnDetId = " & xId

            Dim Conn As New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            Conn.Open()

            Dim comm As New OleDb.OleDbCommand(Str, Conn)

            Dim xFiles As Long
            ' The Finally block closes the connection even if ExecuteNonQuery throws. The
            ' exception then reaches the outer Catch and Desar stays False.
            Try
                xFiles = comm.ExecuteNonQuery()
            Finally
                Conn.Close()
                Conn.Dispose()
            End Try

            ' Exactly one affected row counts as success. Zero rows, for example when xId matches
            ' no row, gives the warning below.
            If xFiles = 1 Then
                Desar = True
                'Actualitzem l'import del Cap amb els detalls
                Dim clsCapGW As New clsGWTransferBancCap

                ' The header is loaded through TrBnDetTrBnCapId before xEfectesSuma is read. Its
                ' import is then overwritten with that value and saved, so each detail save also
                ' rewrites the header import.
                With clsCapGW
                    .Carregar(xClsComptabilitat, TrBnDetTrBnCapId)
                    .TrBnCapImport = .xEfectesSuma
                    .Desar(xClsComptabilitat)
                End With

            Else
                Dim x As String = Trad(111, "ATENCIÓ !!") & fCR(1) &
                                  Trad("No s'ha pogut desar el registre: {ES}No se ha podido guardar el registro ")
                MsgBox(x, MsgBoxStyle.Exclamation)
                Desar = False
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGWTransferBancDet.Desar " & fCR(2) & ex.Message)
        End Try

    End Function

End Class
