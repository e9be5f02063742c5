' Keeps one header record of table ccIngrCap in public fields and moves it to and from an OleDb
' database, using the connection strings of a clsGwComptabilitat. It also links cheque ids to that
' header through ccIngrDet rows, and totals the linked cheques. A new record comes from
' CrearNouRegistre, which returns the new id but does not store it. The caller must put that id in
' IngrCapId before Desar, AfegirXecs, EliminarXec or Eliminar, since all of them target IngrCapId.
' Failures are shown in message boxes rather than raised, so callers judge success only by the
' return value.
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Collections.ObjectModel
Imports System.Data.DataRow
Imports System.Data.OleDb
Imports System.String

Public Class clsGwCCXecIngrCap
	Public IngrCapId As Long
	Public IngrCapData As Date
	Public IngrCapBanc As String
	Public IngrCapAscIdCap As Long
	Public IngrCapCaixa As String
	Public IngrCapImport As Double
	Public ClsComptabilitat As New clsGwComptabilitat
	Public ClsBanc As New clsGwBanc
	Public ClsCaixa As New clsGwCompte

	Private Shared mConn As System.Data.OleDb.OleDbConnection
	''' <summary>
	''' Written by OnRowUpdated during the adapter Update, then read by CrearNouRegistre straight
	''' afterwards.
	''' </summary>
	Private Shared mNewId As Long

	''' <summary>
	''' Inserts one ccIngrDet row per item and returns how many inserts affected exactly one row. A
	''' failed item is reported and the loop goes on. With three items where the second affects 0
	''' rows, one message appears and 2 is returned. An exception stops the loop and returns the
	''' count reached so far.
	''' </summary>
	Public Function AfegirXecs(xClsComptabilitat As clsGwComptabilitat, xXecs As Microsoft.VisualBasic.Collection) As Integer
		Dim xCount As Integer = 0
		Dim xCmd As System.Data.OleDb.OleDbCommand
		Dim xSql As String
		Dim xRet As Integer
		Dim xMsg As String
		Try
			mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()
			For Each xXec As Object In xXecs
				' Each item is written into the SQL text as it stands, so it is expected to be a
				' numeric cheque id.
				xSql = "INSERT INTO ccIngrDet (IngrDetIngrés, IngrDetXec) Values (" & IngrCapId & ", " & xXec & ")"
				xCmd = New System.Data.OleDb.OleDbCommand(xSql, mConn)
				xRet = xCmd.ExecuteNonQuery
				If xRet = 1 Then
					xCount += 1
				Else
					xMsg = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut incloure el xec a l'ingrés: {ES}No se ha podido incluir el cheque en el ingreso: ") & fCR(2) & "XecId : " & xXec
					MsgBox(xMsg, vbExclamation)
				End If
			Next
			mConn.Close()
		Catch ex As Exception
			If mConn IsNot Nothing Then mConn.Close()
			MsgBox("ERROR clsGwCCXecIngrCap.AfegirXecs" & fCR(2) & ex.Message, vbExclamation)
		End Try
		Return xCount
	End Function

	''' <summary>
	''' Assigning Nothing to the numeric fields sets them to 0. ClsBanc and ClsCaixa are left as
	''' they are.
	''' </summary>
	Public Sub Buidar()
		IngrCapId = Nothing
		IngrCapData = pbDataBuida
		IngrCapBanc = ""
		IngrCapAscIdCap = Nothing
		IngrCapCaixa  = "" 
		IngrCapImport = Nothing
	End Sub
	
	Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)
		Buidar()
		ClsComptabilitat = xClsComptabilitat
		Try
			' A Long compared with Nothing is compared with 0, so id 0 loads nothing and leaves
			' the fields cleared.
			If xId <> Nothing Then
				Using xConn As New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
				xConn.Open()
				' The LEFT JOINs still return the header when its bank or the bank's account has
				' no match.
				Dim xCmd As String = "SELECT ccIngrCap.*, ccBancs.BanNom, Comptes.ComDescripció FROM (ccIngrCap LEFT JOIN ccBancs ON ccIngrCap.IngrCapBanc = ccBancs.BanCodi) LEFT JOIN Comptes ON ccBancs.BanCompte = Comptes.ComCodi Where IngrCapId = " & xId
				Dim xAdp As New System.Data.OleDb.OleDbDataAdapter(xCmd, xConn)
				Dim xTaula As New System.Data.DataTable
				xAdp.Fill(xTaula)

				If xTaula.Rows.Count > 0 Then
					Dim xrow As DataRow = xTaula.Rows.Item(0)
					If xrow IsNot Nothing Then
						With xrow
							IngrCapId = NullToZero(.Item("IngrCapId"))
							IngrCapData = NullToDataBuida(.Item("IngrCapData"))
							' Concatenating with "" turns a DBNull column into an empty string.
							IngrCapBanc = .Item("IngrCapBanc") & ""
							IngrCapAscIdCap = NullToZero(.Item("IngrCapAscIdCap"))
							IngrCapCaixa = .Item("IngrCapCaixa") & ""
							IngrCapImport = NullToZero(.Item("IngrCapImport"))
						End With
					End If
				End If
				xTaula.Dispose()
				xAdp.Dispose()
				' Runs even when no row was found, then with empty codes.
				ClsBanc.Carregar(xClsComptabilitat, IngrCapBanc)
				ClsCaixa.Carregar(xClsComptabilitat, IngrCapCaixa, Nothing)
				xConn.Close()
				xConn.Dispose()
				End Using
			End If
		Catch ex As Exception
			MessageBox.Show("ERROR clsGwCCXecIngCap.Carregar " & fCR(2) & ex.Message)
		End Try
	End Sub
	
	''' <summary>
	''' Adds a row whose only set value is IngrCapImport = 0, and returns its autonumber, or 0 on
	''' failure. Fill loads every existing IngrCapId just to give the table its column. The single
	''' added row then makes Update run InsertCommand once.
	''' </summary>
	Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat) As Long
		'Retorna el nou Id
		Dim xNewId As Long = 0
		Dim xRowNew As DataRow
		Try
			mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()

			Dim xAdp As System.Data.OleDb.OleDbDataAdapter
			xAdp = New System.Data.OleDb.OleDbDataAdapter("Select IngrCapId From ccIngrCap", mConn)
			xAdp.InsertCommand = New System.Data.OleDb.OleDbCommand("INSERT INTO ccIngrCap (IngrCapImport) Values(0)", mConn)

			Dim xTaula As New DataTable

			xAdp.Fill(xTaula)
			xRowNew = xTaula.NewRow
			xTaula.Rows.Add(xRowNew)
			' The handler must be attached before Update so that it fires for this insert. Each
			' call uses a new adapter, so it is never attached twice.
			AddHandler xAdp.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
			xAdp.Update(xTaula)
			xNewId = mNewId
			mConn.Close()
		Catch ex As Exception
			If mConn IsNot Nothing Then mConn.Close()
			MsgBox("ERROR clsGwCCXecIngrCap.CrearNouRegistre" & fCR(2) & ex.Message, vbExclamation)
		End Try
		Return xNewId
	End Function

	Private Shared Sub OnRowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
		' Gets the Autonumber value for the new record.
		Dim myRowID As Integer
		' Non-insert updates leave mNewId at 0.
		mNewId = Nothing
		Dim idCMD As New OleDbCommand("SELECT @@IDENTITY", mConn)
		If args.StatementType = StatementType.Insert Then
			myRowID = idCMD.ExecuteScalar
			mNewId = myRowID
			args.Row.Item("IngrCapId") = mNewId
		End If
	End Sub
	
	Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
		Dim xOK As Boolean = False
		Try
			Dim xConn As System.Data.OleDb.OleDbConnection
			Dim xSql As String = "UPDATE ccIngrCap Set" & 
			" IngrCapData = " & aSqlDate(IngrCapData, True) & "," & 
			" IngrCapBanc = " & aSqlString(IngrCapBanc) & "," & 
			" IngrCapAscIdCap  = " & aSqlPunt(IngrCapAscIdCap) & "," &
			" IngrCapCaixa = " & aSqlString(IngrCapCaixa) & "," & 
			" IngrCapImport = " & aSqlPunt(IngrCapImport) & 
			" WHERE IngrCapId = " & aSqlPunt(IngrCapId)
			xConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
			Using xConn
			xConn.Open()
			Dim xCmd As New System.Data.OleDb.OleDbCommand(xSql, xConn)
			Dim xRet As Long = xCmd.ExecuteNonQuery()
			' Only exactly one affected row counts as saved. An IngrCapId of 0, or a deleted row,
			' gives 0 rows and False.
			If xRet = 1 Then
				xOK = True
			Else
				MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar l'ingrés{ES}No ha se ha podido guardar el ingreso") & ".  IngrCapId = " & IngrCapId, vbExclamation)
			End If
			xConn.Close()
			xConn.Dispose()
			End Using
		Catch ex As Exception
			MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar l'ingrés{ES}No ha se ha podido guardar el ingreso") & ".  IngrCapId = " & IngrCapId & fCR(2) & ex.Message , vbOKOnly)
		End Try
		Return xOK
	End Function

	''' <summary>
	''' Deletes only the header row; its ccIngrDet links are not removed here. It returns True once
	''' the delete runs, even if no row matched, and False when IngrCapId is 0.
	''' </summary>
	Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat) As Boolean
		Dim xOK As Boolean = False
		Try
			mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
			mConn.Open()
			If IngrCapId <> Nothing Then
				Dim xcmd As System.Data.OleDb.OleDbCommand
				xcmd = New System.Data.OleDb.OleDbCommand("Delete From ccIngrCap Where IngrCapId = " & IngrCapId, mConn)
				Dim xRet As Long = xcmd.ExecuteNonQuery
				xOK = True
			End If
			mConn.Close()
			mConn.Dispose()
		Catch ex As Exception
			If mConn IsNot Nothing Then mConn.Close()
			MsgBox("ERROR clsGwCCXecIngrCap.Eliminar " & fCR(2) & ex.Message, vbExclamation)
		End Try
		Return xOK
		
	End Function

	Public Function EliminarXec(xClsComptabilitat As clsGwComptabilitat, xIngrDetXec As Long) As boolean
		Dim xOK As Boolean = False
		Try
			' A cheque id of 0 skips the delete and returns False.
			If xIngrDetXec <> Nothing then
				mConn = New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
				mConn.Open()	
				Dim xSql As String = "Delete From ccIngrDet Where IngrDetXec = " & xIngrDetXec & " And IngrDetIngrés = " & IngrCapId
				Dim xCmd As New System.Data.OleDb.OleDbCommand(xSql, mConn)
				Dim xRet As Long = xCmd.ExecuteNonQuery
				' True means the statement ran, not that a link existed.
				xOK = True
				mConn.Close()
				mConn.Dispose()
			End If
		Catch ex As Exception
			If mConn IsNot Nothing Then mConn.Close()
			MsgBox("ERROR clsGwCCIngrCap.EliminarXec " & fCR(2) & ex.Message, vbExclamation)
		End Try
		Return xOK
	End Function

	''' <summary>
	''' Sums XecImport over the cheques linked to deposit xId, which need not be IngrCapId. Linked
	''' amounts 100.5 and 49.5 give 150, and no links give 0. Errors are not caught here and reach
	''' the caller.
	''' </summary>
	Public Function xXecsSuma(xClsComptabilitat As clsGwComptabilitat, xId As Long) As Double
		Dim xTotal As Double = Nothing
		Using xConn As New System.Data.OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexióReadOnly)
		xConn.Open()
		Dim xCmd As String = "SELECT ccXecs.*, ccIngrDet.* FROM ccIngrDet INNER JOIN ccXecs ON ccIngrDet.IngrDetXec = ccXecs.XecId WHERE ccIngrDet.IngrDetIngrés = " & xId
		Dim xAdp As New System.Data.OleDb.OleDbDataAdapter(xCmd, xConn)
		Dim xTaula As New System.Data.DataTable
		xAdp.Fill(xTaula)
		If xTaula.Rows.Count > 0 Then
			For Each Row As DataRow In xTaula.Rows
				xTotal += NullToZero(Row("XecImport"))
			Next
			xTaula.Dispose()
			xAdp.Dispose()
		End If
		xTaula.Dispose()
		xAdp.Dispose()
		xConn.Close()
		xConn.Dispose()
		End Using
		Return xTotal
	End Function 
End Class
