''' <summary>
''' Proveïdors / Creditors
''' </summary>
Public Class clsGWCCAgent

    ''' <summary>
    ''' Key of the agent. Carregar looks the row up by it, and Desar and Eliminar use its current
    ''' value to pick the row they change.
    ''' </summary>
    Public AgCodi As String
    Public AgNom As String
    ''' <summary>
    ''' Separate instance from the connection object passed to each method. Only the error message
    ''' in Eliminar reads it, for its Camí.
    ''' </summary>
    Public ClsComptabilitat As New clsGwComptabilitat

    ''' <summary>
    ''' Buida els camps de la Classes de comptes
    ''' </summary>
    Public Sub Buidar()
        AgCodi = ""
        AgNom = ""
    End Sub

    ''' <summary>
    '''  Carrega la fitxa des de la Taula ccAgents
    ''' </summary>
    ''' <param name="xId">Id del registre. Agent</param>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As String)
        ' Clears the fields first, so an empty id, a missing row or a failed query leaves AgCodi
        ' and AgNom empty instead of holding the previous agent.
        Buidar()
        If xId = "" Then Return
        Dim ConexioBD As OleDb.OleDbConnection = Nothing
        Try
            ' Uses the read-only connection string, because loading only reads. Crear, Desar and
            ' Eliminar open CadenaConnexió instead.
            ConexioBD = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
            ConexioBD.Open()
            Dim Sql As String = "SELECT * FROM ccAgents " _
                              & "WHERE AgCodi = ?"
            Dim Adaptador As New OleDb.OleDbDataAdapter(Sql, ConexioBD)
            ' The OleDb placeholder is positional, so this single parameter fills the one ? in the
            ' WHERE clause.
            Adaptador.SelectCommand.Parameters.AddWithValue("?", xId)
            Dim DT As New DataTable
            Adaptador.Fill(DT)
            Dim Dr As DataRow
            ' When no row matches, the fields stay empty from Buidar and no message is shown. Only
            ' the first row is read if several match.
            If DT.Rows.Count > 0 Then
                Dr = DT.Rows(0)
                With Dr
                    ' Appending "" turns a DBNull column into an empty string, so a null name
                    ' loads as "" instead of raising an error.
                    AgCodi = .Item("AgCodi") & ""
                    AgNom = .Item("AgNom") & ""
                End With
            End If
            DT.Dispose()
            Adaptador.Dispose()
            ConexioBD.Close()
            ConexioBD.Dispose()
        Catch ex As Exception
            ' On failure the connection is disposed here, because the Close and Dispose calls
            ' inside the Try are skipped once an exception is thrown.
            If ConexioBD IsNot Nothing Then ConexioBD.Dispose()
            MessageBox.Show("ERROR ClsGwAgent.Carregar " & _
               "(AgCodi = '" & xId & "')" & _
               fCR(1) & xClsComptabilitat.Camí & _
               fCR(2) & ex.Message)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Crear una nova fitxa a la Taula de ccAgent.
    ''' </summary>
    Public Function Crear(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        ' Stays False unless the insert reports success, so an exception also returns False after
        ' its message box.
        Dim Resultat As Boolean = False
        Dim ConexioBD As OleDb.OleDbConnection = Nothing
        Try

            Dim Sql As String
            Dim ExecutatCorrectament As Long

            Dim MissatgeError As String = ""

            ' Both values are embedded as literals built by aSqlString, so the command runs with
            ' no parameters.
            Sql = "INSERT INTO ccAgents (AgCodi, AgNom) " _
                     & "VALUES (" & aSqlString(AgCodi, False) & ", " _
                             & aSqlString(AgNom, False) & ")"

            ConexioBD = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            ConexioBD.Open()

            Dim Adaptador As New OleDb.OleDbDataAdapter
            Dim Comanda As New OleDb.OleDbCommand(Sql, ConexioBD)
            Adaptador.InsertCommand = Comanda

            ExecutatCorrectament = Adaptador.InsertCommand.ExecuteNonQuery()

            ' Success means exactly one affected row. Any other count shows the warning and
            ' returns False.
            If ExecutatCorrectament = 1 Then
                'podem assumir que ha canviat 1 registre (l'esperat)
                Resultat = True
            Else
                MissatgeError = Trad(111, "ATENCIÓ !!", False) & fCR(1) &
               Trad("No s'ha pogut crear l'agent: {ES}No se ha podido crear el agente: ", "", False) & AgCodi &
               " - " & AgNom
                MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                Resultat = False
            End If

            Adaptador.Dispose()
            ConexioBD.Close()
            ConexioBD.Dispose()

        Catch ex As Exception
            If ConexioBD IsNot Nothing Then ConexioBD.Dispose()
            MsgBox("clsGWCCAgent.Crear" & fCR(1) &
                   Trad("Error intentant crear l'agent: {ES}Error intentando crear el agente: ", "", False) & AgCodi &
                    fCR(1) & ex.Message)
        End Try

        Return Resultat

    End Function

    ''' <summary>
    ''' Grava la fitxa a la Taula ccAgents.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim Resultat As Boolean = False
        Dim ConexioBD As OleDb.OleDbConnection = Nothing
        Try
            Dim Sql As String
            Dim ExecutatCorrectament As Long
            Dim MissatgeError As String
            ' The WHERE clause matches on the AgCodi the object holds now, and SET writes that
            ' same value back. Only AgNom really changes, and an agent whose code was edited in
            ' memory will match no row, so Desar returns False.
            Sql = "UPDATE ccAgents SET " _
                & "AgCodi = " & aSqlString(AgCodi, False) & ", " _
                & "AgNom  = " & aSqlString(AgNom, False) _
                & " Where AgCodi = " & aSqlString(AgCodi, False)

            ConexioBD = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            ConexioBD.Open()

            Dim Adaptador As New OleDb.OleDbDataAdapter
            Dim Comanda As New OleDb.OleDbCommand(Sql, ConexioBD)
            Adaptador.UpdateCommand = Comanda

            ExecutatCorrectament = Adaptador.UpdateCommand.ExecuteNonQuery()

            ' For example, if no row has that AgCodi, ExecuteNonQuery returns 0, the warning is
            ' shown and Desar returns False.
            If ExecutatCorrectament = 1 Then
                'podem assumir que ha canviat 1 registre (l'esperat)
                Resultat = True
            Else
                MissatgeError = Trad(111, "ATENCIÓ !!", False) & fCR(1) &
               Trad("No s'ha pogut desar l'agent: {ES}No se ha podido guardar el agente: ", "", False) & AgCodi &
               " - " & AgNom
                MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                Resultat = False
            End If

            Adaptador.Dispose()
            ConexioBD.Close()
            ConexioBD.Dispose()

        Catch ex As Exception
            If ConexioBD IsNot Nothing Then ConexioBD.Dispose()
            MsgBox("ERROR ClsGwCCAgent.Desar " &
                   "(AgCodi = '" & AgCodi & "')" &
                   fCR(1) &
                   fCR(2) & ex.Message)
        End Try

        Return Resultat

    End Function

    ''' <summary>
    ''' Elimina la fitxa de la taula ccAgent.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat) As Boolean
        Dim Resultat As Boolean = False
        Dim xConnexió As OleDb.OleDbConnection
        Dim Sql As String
        Dim Comanda As OleDb.OleDbCommand
        Dim NumRegistres As Integer
        Dim MissatgeError As String = ""

        Try
            xConnexió = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            xConnexió.Open()

            ' Deletes by the loaded AgCodi, passed as a positional parameter.
            Sql = "Delete From ccAgents Where AgCodi = ?"
            Comanda = New OleDb.OleDbCommand(Sql, xConnexió)
            Comanda.Parameters.AddWithValue("?", AgCodi)
            NumRegistres = Comanda.ExecuteNonQuery()

            ' Unlike Crear and Desar, any positive count counts as success. For example, 2 deleted
            ' rows still returns True, and only 0 shows the warning.
            Resultat = (NumRegistres > 0)
            If Not Resultat Then
                MissatgeError = Trad(111, "ATENCIÓ !!", False) & fCR(1) &
             Trad("No s'ha pogut eliminar la fitxa de l'agent: {ES}No se ha podido eliminar la ficha del agente: ", "", False) & AgCodi &
             " - " & AgNom
                MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
            End If

            xConnexió.Close()
            xConnexió.Dispose()

        Catch ex As Exception
            ' The connection is not disposed on this path. The function falls through and returns
            ' False.
            MsgBox("ERROR ClsGwAgent.Eliminar " &
                   "(AgCodi = '" & AgCodi & "')" &
                   fCR(1) & ClsComptabilitat.Camí &
                   fCR(2) & ex.Message)
        End Try

        Return Resultat

    End Function

    ''' <summary>
    ''' Entra el codi de l'Agent
    ''' </summary>
    Public Function EntraCodiNou() As String
        Dim xfrmEntraCodi As New frmEntraCodi
        EntraCodiNou = ""

        ' Cleared before the dialog opens, so the function returns "" unless the dialog leaves a
        ' code in pbTriat.
        pbTriat = ""
        With xfrmEntraCodi
            .txtCodi.Text = ""
            .txtCodi.MaxLength = 9
            ' Shrinks the box to nine tenths of its width. For example, 200 becomes 180.
            .txtCodi.Width = CInt(.txtCodi.Width / 10 * 9)
            ' Centres the shrunken box in the form. For example, a 300-wide form and a 180-wide
            ' box give Left = 60.
            .txtCodi.Left = CInt((xfrmEntraCodi.Width - .txtCodi.Width) / 2)
            .lblAvís.Text = Trad("Entreu un nou codi (màxim 9 caracters) per al nou agent{ES}Entre un nuevo código (máximo 9 caracteres) para el nuevo agente", "", True)
            xfrmEntraCodi.ShowDialog()
        End With
        xfrmEntraCodi.Dispose()
        ' The entered code comes back through the shared pbTriat, not from the form's text box.
        EntraCodiNou = pbTriat

    End Function

End Class
