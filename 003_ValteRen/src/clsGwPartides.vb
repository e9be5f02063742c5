''' <summary>
''' Holds one cost-centre row from the Partides table (code, description and id) and moves it to and
''' from the database through OleDb. Carregar fills the fields from the row found by code, Desar
''' writes them back with an UPDATE keyed on the code, Crear inserts a new row and returns its
''' identity, and Eliminar deletes a row by ParId. Each data method takes an optional open
''' connection. When one is passed, the caller keeps ownership and it stays open; otherwise the
''' method opens its own from the accounting object's connection string and closes it afterwards.
''' Errors are shown in a message box rather than thrown, so callers only see the return value or
''' the blank fields.
''' </summary>
Public Class clsGwPartides
	''' <summary>
	''' Codi del Centre de Cost (Partida)
	''' </summary>
	Public ParCodi As String
	''' <summary>
	''' Descripció del Centre de Cost (Partida)
	''' </summary>
	Public ParDesc As String
    ''' <summary>
    ''' Camp per habilitar el camp ParId accessible per vistes
    ''' </summary>
    Public ParId As String

    Public Sub New()

	End Sub

	''' <summary>
	''' Posar l'objecte amb blancs
	''' </summary>
	Public Sub Buidar()
		' Carregar calls this first, so a lookup that finds nothing or fails leaves blank fields
		' instead of the previous record's values.
		ParCodi = ""
		ParDesc = ""
    End Sub

	''' <summary>
	''' Carrega les dades del centre de Cost
	''' </summary>
	''' <param name="xId">Codi de la partida</param>
    Public Sub Carregar(ByVal xClsComptabilitat As clsGwComptabilitat, ByVal xId As String, Optional xConn As OleDb.OleDbConnection = Nothing)
		Dim sNomTaula As String = ""
		Dim sSQL As String
		Dim dades As DataRow
		Dim xAdapter As OleDb.OleDbDataAdapter
        Dim xTaula As DataTable
        Dim sm As String
        Dim xConn2 As OleDb.OleDbConnection = Nothing

		Buidar()

		Try
			' Carrega les dades del centre de cost
			sNomTaula = "Partides"


            ' Loading uses the read-only connection string, while Desar, Eliminar and Crear use
            ' the writable one.
            If IsNothing(xConn) Then
                xConn2 = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            sSQL = "SELECT * FROM Partides WHERE ParCodi = ?"

            xAdapter = New OleDb.OleDbDataAdapter(sSQL, xConn2)
            ' OleDb binds parameters by position, so the name is ignored. A Nothing code becomes
            ' "", so the query still runs and matches only rows with an empty code.
            xAdapter.SelectCommand.Parameters.AddWithValue("@ParCodi", If(xId, ""))
			xTaula = New DataTable
			xAdapter.Fill(xTaula)

			' Only the first matching row is used. Concatenating with "" turns a DBNull column
			' into an empty string.
			If xTaula.Rows.Count > 0 Then
				dades = xTaula.Rows(0)
				With dades

					ParCodi = .Item("ParCodi") & ""
					ParDesc = .Item("ParDesc") & ""

				End With
			End If

            xTaula.Dispose()
            xAdapter.Dispose()

            xTaula.Dispose()
            xAdapter.Dispose()

            ' Only a connection this method opened is closed; a caller's connection is left open
            ' for further calls.
            If IsNothing(xConn) Then
                xConn2.Close()
                xConn2.Dispose()
            End If

        Catch exc As Exception
            ' If the failure happened before the connection was created, xConn2 is still Nothing
            ' and there is nothing to dispose.
            If IsNothing(xConn) AndAlso Not IsNothing(xConn2) Then
                xConn2.Dispose()
            End If
			sm = "ERROR  clsGwPartides.Carregar" & fCR(1) &
				sNomTaula & " del Codi " & xId & fCR(1) & xClsComptabilitat.Camí & fCR(2) &
			exc.Message
			MessageBox.Show(sm)
		End Try
	End Sub

    Public Function Desar(xClsComptabilitat As clsGwComptabilitat, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        ' Desa al fitxer
        Dim xConn2 As OleDb.OleDbConnection
        Dim sm, Sql As String
        Dim oCmd As OleDb.OleDbCommand
        Dim xRecCompt As Long

        ' This stays False on any exception, because the Catch block never sets the result.
        Desar = False

        Try

            If IsNothing(xConn) Then
                xConn2 = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            ' Values are truncated to 20 and 255 characters. The WHERE clause uses the same
            ' truncated code, so a 25-character code is matched on its first 20 characters.
            Sql = "UPDATE Partides Set " &
                                            "ParCodi = " & aSqlString(Left(ParCodi & "", 20), False) & ", " &
                                            "ParDesc = " & aSqlString(Left(ParDesc & "", 255), False) &
                                        " WHERE ParCodi = " & aSqlString(Left(ParCodi & "", 20), False)

            oCmd = New OleDb.OleDbCommand(Sql, xConn2)
            xRecCompt = oCmd.ExecuteNonQuery()

            ' Only exactly one updated row counts as success. Zero rows, meaning the code is not
            ' in the table, shows a warning and returns False.
            If xRecCompt = 1 Then
                Desar = True
            Else
                MsgBox(Trad("ATENCIÓ!{ES}ATENCIÓN") & fCR(1) &
                       Trad("No s'ha pogut desar la fitxa de dades del codi{ES}No se ha podido guardar la ficha de dades del codi") & fCR(1) &
                       ParCodi & fCR(1) &
                       ParDesc, MsgBoxStyle.Exclamation)
            End If

            Sql = "SELECT * FROM Partides"

            Dim xAdapter As OleDb.OleDbDataAdapter
            Dim xTaula As DataTable

            xAdapter = New OleDb.OleDbDataAdapter(Sql, xConn2)

            xTaula = New DataTable
            xAdapter.Fill(xTaula)

            xTaula.Dispose()
            xAdapter.Dispose()

            If IsNothing(xConn) Then
                xConn2.Close()
                xConn2.Dispose()
            End If

        Catch exc As Exception
			sm = "ERROR  clsGwPartides.Desar" & fCR(1) &
				"del Codi " & ParCodi & fCR(1) & xClsComptabilitat.Camí & fCR(2) &
			exc.Message
			MessageBox.Show(sm)
		End Try
	End Function

    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat, ByVal xCodi As String, Optional xConn As OleDb.OleDbConnection = Nothing) As Boolean
        Dim Ok As Boolean
        Dim oCmd As OleDb.OleDbCommand
        Dim RecAff As Long
        Dim xConn2 As OleDb.OleDbConnection

        ' For a Boolean function, Nothing is False, which is what the caller gets when the Catch
        ' block runs.
        Eliminar = Nothing
        Ok = False

        Try

            If IsNothing(xConn) Then
                xConn2 = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            ' An empty code skips the delete and returns False. Ok becomes True even when no row
            ' had that ParId, so RecAff is not checked.
            If xCodi <> "" Then

                    oCmd = New OleDb.OleDbCommand("Delete From Partides Where ParId = " & aSqlString(xCodi, False), xConn2)
                    RecAff = oCmd.ExecuteNonQuery()
                    Ok = True

            End If

            If IsNothing(xConn) Then
                xConn2.Close()
                xConn2.Dispose()
            End If

            Return Ok
		Catch exc As Exception
			MsgBox("ERROR clsGwPartides.Eliminar " & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
		End Try

	End Function

    Public Function Crear(Optional ByVal xClsComptabilitat As clsGwComptabilitat = Nothing, Optional ByVal xCodi As String = Nothing, Optional xConn As OleDb.OleDbConnection = Nothing, Optional xDesc As Boolean = False, Optional xConnVella As OleDb.OleDbConnection = Nothing) As Long

        Dim Sql As String
        Dim xConn2 As OleDb.OleDbConnection = Nothing
        Dim xRecCompt As Long
        Dim sMsgError As String = ""
        Dim oCmd As OleDb.OleDbCommand

        Crear = -1

        Dim obj As Object
        Dim xId As Long = -1
        Dim Desc As String = Nothing

        Try

            If IsNothing(xConn) Then
                xConn2 = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
                xConn2.Open()
            Else
                xConn2 = xConn
            End If

            ' When xDesc is set, the description is read from the separate connection xConnVella
            ' by code, so that connection must already be open. Only a String result is kept. A
            ' missing or null value leaves Desc as Nothing, and "" is inserted.
            If xDesc Then

                Sql = "SELECT ParDesc FROM Partides WHERE ParCodi = ?"

                oCmd = New OleDb.OleDbCommand(Sql, xConnVella)
                oCmd.Parameters.AddWithValue("@ParCodi", If(xCodi, ""))
                obj = oCmd.ExecuteScalar()

                If Not IsNothing(obj) AndAlso (Not IsDBNull(obj) And obj.GetType = GetType(String)) Then
                    Desc = CStr(obj)
                End If

            End If

            Sql = "Insert INTO Partides (ParCodi, ParDesc) VALUES " &
                 "(?, ?)"

            oCmd = New OleDb.OleDbCommand(Sql, xConn2)
            oCmd.Parameters.AddWithValue("@ParCodi", If(xCodi, ""))
            oCmd.Parameters.AddWithValue("@ParDesc", If(Desc, ""))

            xRecCompt = oCmd.ExecuteNonQuery()

            ' @@IDENTITY is scoped to the connection, so the same command is reused on xConn2 to
            ' read the id just inserted. The parameters are cleared because the new text has no
            ' placeholders.
            oCmd.Parameters.Clear()
            oCmd.CommandText = "SELECT @@IDENTITY"
            obj = oCmd.ExecuteScalar()

            ' A DBNull identity means no id was generated. The function then warns and returns -1,
            ' the same value left in place when an exception occurs.
            If Not IsDBNull(obj) Then
                xId = Convert.ToInt64(obj)
                Crear = xId

            Else
                sMsgError = Trad(111, "ATENCIÓ !!") & fCR(1) &
                    Trad("No s'ha pogut crear la partida: {ES}No se ha podido crear la partida: ") &
                    ParCodi & " - " & ParDesc
                MsgBox(sMsgError, MsgBoxStyle.Exclamation)
                Crear = -1

            End If

			If IsNothing(xConn) Then
				xConn2.Close()
				xConn2.Dispose()
			End If

		Catch exc As Exception
			If IsNothing(xConn) AndAlso Not IsNothing(xConn2) Then
				xConn2.Dispose()
			End If
			MsgBox("ERROR clsGwPartides.Crear " & fCR(2) & exc.Message, MsgBoxStyle.Exclamation)
		End Try
		Crear = Crear
    End Function

	''' <summary>
	''' Demana a l'usuari un codi nou
	''' </summary>
	Public Function EntraCodiNou() As String
		Dim frmC As New frmCodiNou

		EntraCodiNou = ""
		' pbTriat is cleared before the dialog opens, so closing it without entering a code yields
		' "".
		pbTriat = ""

		With frmC
			.txtParCodi.Text = ""

			.lblAvís.Text = Trad("Entreu un nou Codi{ES}Entre un nuevo Código",, True)

			' Demanem a l'usuari el Codi nou
			frmC.ShowDialog()

			' After the dialog closes, the entered value is uppercased and its spaces and hyphens
			' are removed. For example, " ab-12 c" becomes "AB12C".
			EntraCodiNou = Replace(UCase(pbTriat), " ", "")
			EntraCodiNou = Replace(EntraCodiNou, "-", "")

		End With
	End Function


End Class
