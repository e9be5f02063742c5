' Inserts one row into ccCarteraConceptes from the public fields and returns its generated key.
' CrearNouRegistre opens the shared connection, loads the table, adds a blank row and calls
' Update, which runs a fixed INSERT built from the fields. OnRowUpdated reads @@IDENTITY on that
' same open connection into the shared mNewId, which the function then returns and copies into
' CarConcId. On any error a message box is shown and 0 is returned.
Imports System.Data.OleDb

Public Class clsGwCCEfecteConcepte

    Public CarConcId As Long
    Public CarConcEfecte As Long
    Public CarConcLínia As Byte
    Public CarConcDescripció As String

    Private Shared mConexió As OleDbConnection

    Private Shared mNewId As Long

    Public Sub Buidar()
        CarConcId = 0
        CarConcEfecte = 0
        CarConcLínia = 0
        CarConcDescripció = ""
    End Sub

    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat) As Long
        Dim fila As DataRow
        Dim sqlstr As String
        Dim adaptador As OleDbDataAdapter
        Dim Taula As DataTable
        CrearNouRegistre = 0

        Dim Clau(0) As DataColumn

        Try
            mConexió = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConexió.Open()

            'obtenir la ultima clau principal
            sqlstr = "Select CarConcId From ccCarteraConceptes Order By CarConcId"
            adaptador = New OleDbDataAdapter(sqlstr, mConexió)

            sqlstr = "INSERT INTO ccCarteraConceptes " & _
                "(CarConcEfecte, CarConcLínia, CarConcDescripció ) " & _
                "Values(" & _
                aSqlPunt(CarConcEfecte) & ", " & _
                aSqlPunt(CarConcLínia) & ", " & _
                aSqlString(Left(CarConcDescripció, 40), False) & ")"
            adaptador.InsertCommand = New OleDbCommand(sqlstr, mConexió)

            Taula = New DataTable
            adaptador.Fill(Taula)

            fila = Taula.NewRow()
            ' This one added row is what makes Update run the INSERT once; the row's own values
            ' are ignored because the command text is fixed.
            Taula.Rows.Add(fila)

            ' The handler must be attached before Update so the new key is captured.
            AddHandler adaptador.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)

            adaptador.Update(Taula)

            CrearNouRegistre = mNewId
            Me.CarConcId = mNewId

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwCCEfecteConcepte.CrearNouRegistre " & fCR(1) & fCR(2) & ex.Message)
        Finally
            If mConexió IsNot Nothing Then mConexió.Close()
        End Try
    End Function

    Private Shared Sub OnRowUpdated( _
        ByVal sender As Object, _
        ByVal args As OleDbRowUpdatedEventArgs _
        )

        ' A non-insert update leaves mNewId at 0.
        mNewId = 0

        Dim identityCommand As New OleDbCommand("SELECT @@IDENTITY", mConexió)

        If args.StatementType = StatementType.Insert Then

            mNewId = CInt(identityCommand.ExecuteScalar)

            args.Row("CarConcId") = mNewId
        End If

    End Sub

End Class
