' Keeps one BOComptes row in four text fields plus the numeric key BOComId. CrearNouRegistre
' inserts a row and returns its new key, Desar rewrites the row matching BOComId, Eliminar deletes
' it, and Buidar resets the fields. Each database method either opens its own connection from the
' accounting object's connection string and closes it in Finally, or uses the caller's connection
' and leaves it open. The connection is kept in the shared mConn so that the shared OnRowUpdated
' handler can read the new identity on the same connection that ran the insert. Errors are shown
' in a message box, and the method then returns 0 or False.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Public Class clsGwBOCompte
	Public BOComId As Long
	Public BOComPGC As String
	Public BOComBO As String
	Public BOComCom As String
	Public BOComSigne As String

	''' <summary>
	''' Shared by every instance and reassigned at the start of each database method, so it always
	''' refers to the connection of the call in progress.
	''' </summary>
	Private Shared mConn As OleDbConnection
	''' <summary>
	''' Written by OnRowUpdated during the adapter update and read by CrearNouRegistre straight
	''' afterwards.
	''' </summary>
	Private Shared mNewId As Long
	Private Shared mCostos As Boolean


    Public Sub Buidar()
        Try

            BOComId = 0
            BOComPGC = ""
            BOComBO = ""
            BOComCom = ""
            BOComSigne = ""

        Catch ex As Exception
            MsgBox("ERROR clsGwBOCompte.Buidar" & fCR(2) & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the generated BOComId, or 0 if any step throws.
    ''' </summary>
    Public Function CrearNouRegistre(ByVal xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDbConnection = Nothing) As Long
        Dim rc As Long = 0

        Try
            ' Afegir Clau
            If IsNothing(xConn) Then
                mConn = Nothing
                mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If


            ' The Select is only filled so that the table gets the BOComptes columns and NewRow
            ' has a matching shape; the loaded rows stay Unchanged and are not written back.
            Dim mSqlS As String = "Select * From BOComptes"
            Dim mDA As OleDbDataAdapter = New OleDbDataAdapter(mSqlS, mConn)

            ' The inserted values come from the fields embedded in this SQL text, not from the
            ' blank DataRow that triggers the command.
            mDA.InsertCommand = New OleDbCommand("INSERT INTO BOComptes (BOComPGC, BOComBO, BOComCom, BOComSigne) Values(" &
                                            aSqlString(BOComPGC, False) & ", " &
                                            aSqlString(BOComBO, False) & ", " &
                                            aSqlString(BOComCom, False) & ", " &
                                            aSqlString(BOComSigne, False) & ")", mConn)

            Dim mTaulaRegistre = New DataTable()
            mDA.Fill(mTaulaRegistre)

            Dim mRow As DataRow = mTaulaRegistre.NewRow()
            ' This one added row is the only row in Added state, so Update runs InsertCommand
            ' exactly once.
            mTaulaRegistre.Rows.Add(mRow)

            ' The handler must be attached before Update, because it is what captures the identity
            ' after the insert.
            AddHandler mDA.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)

            mDA.Update(mTaulaRegistre)

            rc = mNewId

        Catch ex As Exception
            MsgBox("ERROR clsGwBOCompte.CrearNouRegistre" & fCR(2) & ex.Message)
        Finally
            ' The connection is closed only when this method opened it; a caller's connection
            ' stays open.
            If IsNothing(xConn) AndAlso Not IsNothing(mConn) Then
                mConn.Close()
                mConn.Dispose()
            End If
        End Try

        Return rc
    End Function

    Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
        mNewId = 0
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT @@IDENTITY", mConn)

        If (args.StatementType = StatementType.Insert) Then
            mNewId = CInt(cmd.ExecuteScalar())
            args.Row("BOComId") = mNewId
        End If

    End Sub


    ''' <summary>
    ''' Returns True only when exactly one row was updated; if BOComId matches no row, a warning
    ''' naming BOComCom is shown and the result is False.
    ''' </summary>
    Public Function Desar(ByVal xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDbConnection = Nothing) As Boolean
        Dim rc As Boolean = False

        Try
            Dim mSqlS As String = "UPDATE BOComptes SET" &
                    " BOComPGC = " & aSqlString(BOComPGC, False) & "," &
                    " BOComBO  = " & aSqlString(BOComBO, False) & "," &
                    " BOComCom  = " & aSqlString(BOComCom, False) & "," &
                    " BOComSigne  = " & aSqlString(BOComSigne, False) &
                    " Where BOComId = " & aSqlPunt(BOComId)

            If IsNothing(xConn) Then
                mConn = Nothing
                mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If

            ' The adapter only holds the command, which is run directly with ExecuteNonQuery.
            Dim mDA As OleDbDataAdapter = New OleDbDataAdapter
            Dim mCmd As OleDbCommand = New OleDbCommand(mSqlS, mConn)
            mDA.UpdateCommand = mCmd

            Dim mRecordsAffected As Long = mDA.UpdateCommand.ExecuteNonQuery

            If mRecordsAffected = 1 Then
                rc = True
            Else
                Dim sMsg = Trad(111, "ATENCIÓ !!") & fCR(1) &
                       Trad("No s'ha pogut desar l'assignació del compte: {ES}No se ha podido guardar la asignación de la cuenta: ") &
                       BOComCom
                MsgBox(sMsg, MsgBoxStyle.Exclamation)
                rc = False
            End If

        Catch ex As Exception
            MsgBox("ERROR clsGwBOCompte.Desar" & fCR(2) & ex.Message)
        Finally
            If IsNothing(xConn) AndAlso Not IsNothing(mConn) Then
                mConn.Close()
                mConn.Dispose()
            End If
        End Try

        Return rc
    End Function


    ''' <summary>
    ''' Any positive affected count counts as success; 0 rows shows a warning with BOComCom and
    ''' returns False.
    ''' </summary>
    Public Function Eliminar(ByVal xClsComptabilitat As clsGwComptabilitat, Optional ByVal xConn As OleDbConnection = Nothing) As Boolean
        Dim rc As Boolean = False
        Dim mSqlS As String
        Dim mCmd As OleDbCommand
        Dim mRecordsAffected As Integer

        Dim mError As String = ""

        Try

            If IsNothing(xConn) Then
                mConn = Nothing
                mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
                mConn.Open()
            Else
                mConn = xConn
            End If

            ' BOComId is numeric, so it is placed in the SQL text without quotes.
            mSqlS = "Delete From BOComptes Where BOComId = " & BOComId
            mCmd = New OleDbCommand(mSqlS, mConn)
            mRecordsAffected = mCmd.ExecuteNonQuery()

            rc = (mRecordsAffected > 0)

            If Not rc Then
                mError = Trad(111, "ATENCIÓ !!") & fCR(1) &
                        Trad("No s'ha pogut eliminar l'assignació del compte: {ES}No se ha podido eliminar la asignación de la cuenta: ") &
                        BOComCom

                MsgBox(mError, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            MsgBox("ERROR ClsGwBOCompte.Eliminar" & fCR(2) & ex.Message)
        Finally
            If IsNothing(xConn) AndAlso Not IsNothing(mConn) Then
                mConn.Close()
                mConn.Dispose()
            End If
        End Try

        Return rc
    End Function



End Class
