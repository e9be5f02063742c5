' Backs the buttons of the entry-line edit form: it copies fields from the previous line held in
' mClsLíniaAnterior, opens the account statement and due-date dialogs, and picks and checks budget
' (pressupost), item (partida) and cost-centre codes against an OLE DB database. Picking runs in
' two steps: a Private routine turns the typed codes into ids stored in form fields, then a Public
' function passes those ids to a selection dialog and reads the choice back through the shared
' pbTriat. xComprovacioFinalAssigna checks the three codes in a fixed order and then writes them
' to the AssentDet row identified by mAsdIdDet. Each database routine opens its own connection
' from LaActual.CadenaConnexió and closes it on its normal exit paths.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Opens the account statement only when an account code is typed. Any error is shown with the
	''' form and method name instead of being rethrown.
	''' </summary>
	Private Sub btnExtracte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExtracte.Click
		Try
			'Extracte del Compte
			If txtAsdCompte.Text <> "" Then
				Dim frm As New frmExtracteFitxa
				With frm
					.mCompte = txtAsdCompte.Text
					.ShowDialog()
				End With
			End If
		Catch ex As Exception
			MsgBox(Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub
	
	''' <summary>
	''' Copies the previous line's note, so exactly one of btnNota0 or btnNota1 is visible. An empty
	''' note hides the label and shows btnNota0; a non-empty note shows the label and btnNota1.
	''' </summary>
	Private Sub btnNotaAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNotaAnt.Click
		lblAsdnNota.Text = mClsLíniaAnterior.AsdnNota
		If lblAsdnNota.Text = "" Then
			lblAsdnNota.Visible = False
			btnNota0.Visible = True
			btnNota1.Visible = False
		Else
			lblAsdnNota.Visible = True
			btnNota0.Visible = False
			btnNota1.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' After copying the account, focus returns to the account box and the cost-centre group is
	''' shown. lblCtrlReturnCm is visible only while it has text.
	''' </summary>
	Private Sub btnComptaAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnComptaAnt.Click
		txtAsdCompte.Text = mClsLíniaAnterior.AsdCompte
		If lblCtrlReturnCm.Text = "" Then
			lblCtrlReturnCm.Visible = False
		Else
			lblCtrlReturnCm.Visible = True
		End If
		txtAsdCompte.Focus()
		grpCentreCost.Visible = True
	End Sub
	
	''' <summary>
	''' This handler and the ones below copy one field from the previous line, then show the
	''' matching hint label only if its text is non-empty.
	''' </summary>
	Private Sub btnDescAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDescAnt.Click
		txtAsdDescripció.Text = mClsLíniaAnterior.AsdDescripció
		If lblCtrlReturnDesc.Text = "" Then
			lblCtrlReturnDesc.Visible = False
		Else
			lblCtrlReturnDesc.Visible = True
		End If
	End Sub
	
	Private Sub btnControlAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnControlAnt.Click
		txtAsdControl.Text = mClsLíniaAnterior.AsdControl
		If lblCtrlReturnC.Text = "" Then
			lblCtrlReturnC.Visible = False
		Else
			lblCtrlReturnC.Visible = True
		End If
	End Sub
	
	Private Sub btnAsdRefDocAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAsdRefDocAnt.Click
		txtAsdRefDocument.Text = mClsLíniaAnterior.AsdRefDocument
        If lblCtrlReturnRD.Text = "" Then
            lblCtrlReturnRD.Visible = False
        Else
            lblCtrlReturnRD.Visible = True
		End If
	End Sub
	
	Private Sub btnImportAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnImportAnt.Click
		' CStr turns the stored amount into text, so the current culture's number format decides
		' how it appears in the box.
		txtAsdImport.Text = CStr(mClsLíniaAnterior.AsdImport)
		If lblCtrlReturnImp.Text = "" Then
			lblCtrlReturnImp.Visible = False
		Else
			lblCtrlReturnImp.Visible = True
		End If
	End Sub
	
	Private Sub btnCentreAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCentreAnt.Click
		' No value is copied here. SendKeys delivers the keystroke to whichever control has focus,
		' so focus must be set first; the text box then receives Ctrl+Enter as if the user typed
		' it.
		txtAsdCentreCost.Focus()
		SendKeys.Send("^{ENTER}")
	End Sub
	
	Private Sub btnPreAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreAnt.Click
		txtPressupost.Focus()
		SendKeys.Send("^{ENTER}")
	End Sub
	
	Private Sub btnParAnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnParAnt.Click
		txtPartida.Focus()
		SendKeys.Send("^{ENTER}")
	End Sub
	
	Private Sub btnVencimCobr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnVencimCobr.Click
		' Preloads the receivables due-dates dialog with the current account code and name. The
		' dialog is disposed after its modal loop ends, because ShowDialog does not dispose it.
		Dim frmVenc As New frmVencimCobr
		With frmVenc
			.txtCodi.Text = txtAsdCompte.Text
			.lblCompteDescripció.Text = lblNomCompte.Text
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	
	Private Sub btnVencimPaga_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnVencimPaga.Click
		Dim frmVenc As New frmVencimPaga
		With frmVenc
			.txtCodi.Text = txtAsdCompte.Text
			.lblCompteDescripció.Text = lblNomCompte.Text
			.ShowDialog()
			.Dispose()
		End With
	End Sub
	
	''' <summary>
	''' Turns the typed item code into ParId and the typed centre code into CenCodi, then opens the
	''' budget picker filtered by them. LIKE means wildcard characters in the text act as patterns,
	''' and ExecuteScalar returns the first matching row's value or Nothing if no row matches. An
	''' empty box clears the filter.
	''' </summary>
	Private Sub zTriaPressupost1()
		Dim mSqlQuery As String
		Dim oCmd As OleDbCommand
		Dim cnAPI As New OleDbConnection(LaActual.CadenaConnexió)
		Dim CodiPre As String
		cnAPI.Open()
		
		If txtPartida.Text <> "" Then
			mSqlQuery = ("Select ParId from Partides where ParCodi Like ?")
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
			mParId = oCmd.ExecuteScalar
		Else
			mParId = ""
		End If
		
		If txtAsdCentreCost.Text <> "" Then
			mSqlQuery = ("Select CenCodi from Centres where CenCodi Like ?")
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@CenCodi", txtAsdCentreCost.Text)
			mCenCodi = oCmd.ExecuteScalar
		Else
			mCenCodi = ""
		End If
		cnAPI.Close()
		cnAPI.Dispose()
		
		'Per rellevola del registre seleccionat, per cada registre.
		CodiPre = TriaPressupostFiltrat(txtPressupost.Text)
		If CodiPre <> "" Then
			txtPressupost.Text = CodiPre
		End If
		Me.ActiveControl = txtPressupost
	End Sub
	''' <summary>
	''' Puts the current code into the shared pbTriat and returns whatever pbTriat holds after the
	''' dialog closes. If the dialog does not change pbTriat, the original code comes back. A filter
	''' that is Nothing compares equal to "" in Visual Basic, so an id that was not found passes no
	''' filter.
	''' </summary>
	Public Function TriaPressupostFiltrat(ByVal xCodi As String) As String
		
		pbTriat = xCodi
		Dim frPres As New frmSeleccionaPressupost
		
		'per acelerar la selecció
		If mParId <> "" Then frPres.mParId = mParId
		If mCenCodi <> "" Then frPres.mCenCodi = mCenCodi
		frPres.ShowDialog()
		
		TriaPressupostFiltrat = pbTriat
	End Function
	
	''' <summary>
	''' Picks the item first, then refreshes how it is displayed.
	''' </summary>
	Private Sub btnTriaPartida1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTriaPartida1.Click
		zTriaCodi1()
		wVisualitzarPartida()
	End Sub
	''' <summary>
	''' Turns the typed budget code into mPreId so the item picker can be limited to that budget. An
	''' empty budget sets mPreId to "".
	''' </summary>
	Private Sub zTriaCodi1()
		Dim mSqlQuery As String
		Dim oCmd As OleDbCommand
		Dim cnAPI As New OleDbConnection(LaActual.CadenaConnexió)
		Dim CodiParRet As String
		cnAPI.Open()
		
		If txtPressupost.Text <> "" Then
			mSqlQuery = ("Select PreId from Pressupost where PreCodi Like ?")
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
			mPreId = oCmd.ExecuteScalar
		Else
			mPreId = ""
		End If
		
		cnAPI.Close()
		cnAPI.Dispose()
		CodiParRet = TriaCodiPressupost(txtPartida.Text)
		If CodiParRet <> "" Then
			txtPartida.Text = CodiParRet
		End If
	End Sub
	''' <summary>
	''' Unlike the budget picker, this passes mPreId even when it is empty. The choice comes back
	''' through pbTriat in the same way.
	''' </summary>
	Public Function TriaCodiPressupost(ByVal xCodi As String) As String
		
		pbTriat = xCodi
		Dim frPar As New frmSeleccionaPartides
		frPar.mPreId = mPreId
		frPar.ShowDialog()
		
		TriaCodiPressupost = pbTriat
	End Function
	
	''' <summary>
	''' Returns True only after the AssentDet row has been written. Every failed check shows a
	''' message and returns False with nothing written. The checks run in this order: budget not
	''' withdrawn, item exists, budget exists and contains the item, centre exists and belongs to
	''' the budget. The ids are then looked up again and the row is updated.
	''' </summary>
	Private Function xComprovacioFinalAssigna() As Boolean
		
		Dim mSqlQuery As String
		Dim oCmd As OleDbCommand
		Dim cnAPI As New OleDbConnection(LaActual.CadenaConnexió)
		cnAPI.Open()
		Dim CenCodi As String
		Dim PreCodi As String
		Dim verifica As String
		
		xComprovacioFinalAssigna = False
		
		
		If txtPressupost.Text <> "" Then
			mSqlQuery = ("Select PreId from Pressupost where PreCodi Like ?")
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
			mPreId = oCmd.ExecuteScalar
			mClsAssentDet.PreId = mPreId
		Else
			mPreId = ""
			mClsAssentDet.PreId = ""
		End If
		
		'NO DEIXA POSAR PRESSUPOST DONAT DE BAIXA.
		Dim xBaixa As Boolean = False
		' A budget flagged PreBaixa stops the whole assignment before any other check.
		If mPreId <> "" Then
			mSqlQuery = "SELECT PreBaixa FROM Pressupost WHERE PreId = " & mPreId
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			xBaixa = CBool(oCmd.ExecuteScalar)
		End If
		If xBaixa = True Then
			MsgBox(Trad("El pressupost està donat de baixa.{ES}El presupuesto está dado de baja."), MsgBoxStyle.Exclamation)
			xComprovacioFinalAssigna = False
			cnAPI.Close()
			cnAPI.Dispose()
			Exit Function
		End If
		
		If txtPartida.Text <> "" Then
			mSqlQuery = ("Select ParId from Partides where ParCodi Like ?")
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
			mParId = oCmd.ExecuteScalar
			mClsAssentDet.PrePParId = mParId
		Else
			mParId = ""
			mClsAssentDet.PrePParId = ""
		End If
		cnAPI.Close()
		cnAPI.Dispose()
		If txtPartida.Text <> "" Then
			cnAPI = New OleDbConnection(LaActual.CadenaConnexió)
			cnAPI.Open()
			mSqlQuery = "Select ParCodi FROM Partides Where ParCodi = ?"
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
			verifica = oCmd.ExecuteScalar
			cnAPI.Close()
			cnAPI.Dispose()
			' If ExecuteScalar returns Nothing, it compares equal to "", so a missing row triggers
			' the message.
			If verifica = "" Then
				MsgBox(Trad("La Partida no esxisteix.{ES}La Partida no existe."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				Exit Function
			End If
		End If
		
		'Si escrius el pressupost.
		If txtPressupost.Text <> "" Then
			cnAPI = New OleDbConnection(LaActual.CadenaConnexió)
			cnAPI.Open()
			mSqlQuery = "Select PreCodi FROM Pressupost Where PreCodi = ?"
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
			PreCodi = oCmd.ExecuteScalar
			If PreCodi = "" Then
				MsgBox(Trad("El Pressupost no esxisteix.{ES}El Presupuesto no existe."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			mSqlQuery = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like ? And pp.PrePPreId = " & mPreId
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
			verifica = oCmd.ExecuteScalar
			If verifica = "" And txtPartida.Text <> "" Then
				MsgBox(Trad("La Partida no existeix en el Pressupost.{ES}La Partida no existe en el Presupuesto."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			cnAPI.Close()
			cnAPI.Dispose()
		End If
		'Si escrius tots tres camps.
		If txtPressupost.Text <> "" And txtPartida.Text <> "" And txtAsdCentreCost.Text <> "" Then
			cnAPI = New OleDbConnection(LaActual.CadenaConnexió)
			cnAPI.Open()
			mSqlQuery = "Select CenCodi FROM Centres Where CenCodi = ?"
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@CenCodi", txtAsdCentreCost.Text)
			CenCodi = oCmd.ExecuteScalar
			If CenCodi = "" Then
				MsgBox(Trad("El Centre no esxisteix.{ES}El centro no existe."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			mSqlQuery = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = " & mPreId
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCenCodi", txtAsdCentreCost.Text)
			CenCodi = oCmd.ExecuteScalar
			If CenCodi = "" Then
				MsgBox(Trad("El Centre no existeix en el Pressupost.{ES}El Centro no existe en el Presupuesto."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			cnAPI.Close()
			cnAPI.Dispose()
		End If
		If txtPressupost.Text <> "" And txtPartida.Text = "" And txtAsdCentreCost.Text <> "" Then
			cnAPI = New OleDbConnection(LaActual.CadenaConnexió)
			cnAPI.Open()
			mSqlQuery = "Select CenCodi FROM Centres Where CenCodi = ?"
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@CenCodi", txtAsdCentreCost.Text)
			CenCodi = oCmd.ExecuteScalar
			If CenCodi = "" Then
				MsgBox(Trad("El Centre no esxisteix.{ES}El Centro no existe."), MsgBoxStyle.OkOnly)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			mSqlQuery = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = " & mPreId
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCenCodi", txtAsdCentreCost.Text)
			CenCodi = oCmd.ExecuteScalar
			If CenCodi = "" Then
				MsgBox(Trad("El Centre no existeix en el Pressupost.{ES}El Centro no existe en el Presupuesto."), MsgBoxStyle.Exclamation)
				xComprovacioFinalAssigna = False
				cnAPI.Close()
				cnAPI.Dispose()
				Exit Function
			End If
			cnAPI.Close()
			cnAPI.Dispose()
		End If
		
		' Looks up both ids again from the boxes. Nothing from ExecuteScalar means no row, and
		' this picks one of four branches: both found sets all three columns; only the budget
		' found clears the item; only the item found is refused; neither found clears the budget
		' and item but leaves AsdCentreCost as it was.
		cnAPI = New OleDbConnection(LaActual.CadenaConnexió)
		cnAPI.Open()
		mSqlQuery = ("Select PreId from Pressupost where PreCodi Like ?")
		oCmd = New OleDbCommand(mSqlQuery, cnAPI)
		oCmd.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
		mPreId = oCmd.ExecuteScalar
		mSqlQuery = ("Select ParId from Partides where ParCodi Like ?")
		oCmd = New OleDbCommand(mSqlQuery, cnAPI)
		oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
		mParId = oCmd.ExecuteScalar
		'Si els tres camps tenen valor
		If Not IsNothing(mParId) And Not IsNothing(mPreId) Then
			' The ids are joined into the SQL text and only the centre is a parameter. OLE DB
			' matches parameters by position, so there is exactly one ? and one AddWithValue.
			mSqlQuery = "Update AssentDet set PreId = " & mPreId & ", PrePParId = " & mParId & ", AsdCentreCost = ? Where AsdIdDet = " & mAsdIdDet
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@AsdCentreCost", txtAsdCentreCost.Text)
			' The number of rows affected is read but changes nothing, so an update that matches
			' no row still ends in True.
			Dim xReturn As Long = oCmd.ExecuteNonQuery()
			If xReturn = 1 Then
				'Per si es vol afegir algo quan s'ha fet la acció per SQL sense problemes..
			End If
			'Si només tens Pressupost i Centre
		ElseIf IsNothing(mParId) And Not IsNothing(mPreId) Then 
			mSqlQuery = "Update AssentDet set PreId = " & mPreId & ", PrePParId = null, AsdCentreCost = ? Where AsdIdDet = " & mAsdIdDet
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			oCmd.Parameters.AddWithValue("@AsdCentreCost", txtAsdCentreCost.Text)
			Dim xReturn As Long = oCmd.ExecuteNonQuery()
			If xReturn = 1 Then
				'Per si es vol afegir algo quan s'ha fet la acció per SQL sense problemes..
			End If
			'Avisa que no deixa posar una Partida sense Pressupost
		ElseIf Not IsNothing(mParId) And IsNothing(mPreId) Then 
			MsgBox(Trad("No es permet una partida sense cap pressupost assignat{ES}No se permite una partida sin ningún presupuesto asignado"), MsgBoxStyle.Exclamation)
			xComprovacioFinalAssigna = False
			cnAPI.Close()
			cnAPI.Dispose()
			Exit Function
			'Esborra el Pressupot i Centre
		ElseIf IsNothing(mParId) And IsNothing(mPreId) Then 
			mSqlQuery = "Update AssentDet set PreId = null, PrePParId = null Where AsdIdDet = " & mAsdIdDet
			oCmd = New OleDbCommand(mSqlQuery, cnAPI)
			Dim xReturn As Long = oCmd.ExecuteNonQuery()
			If xReturn = 1 Then
				'Per si es vol afegir algo quan s'ha fet la acció per SQL sense problemes..
			End If
		End If
		cnAPI.Close()
		cnAPI.Dispose()
		
		xComprovacioFinalAssigna = True
	End Function
	
	''' <summary>
	''' Looks up the budget description by exact code. An empty box gives "", and an unknown code
	''' gives whatever ExecuteScalar returns for no row, which is Nothing.
	''' </summary>
	Public Function ExtreureDescPressupost() As String
		
		Dim ssSQLpre1 As String
		Dim oCmd As OleDbCommand
		
		Dim cnAPI As New OleDbConnection(LaActual.CadenaConnexió)
		
		Dim PreDesc As String
		
		
		cnAPI.Open()
		If txtPressupost.Text <> "" Then
			ssSQLpre1 = "Select PreDesc from Pressupost where PreCodi = ?"
			oCmd = New OleDbCommand(ssSQLpre1, cnAPI)
			oCmd.Parameters.AddWithValue("@PreCodi", txtPressupost.Text)
			PreDesc = oCmd.ExecuteScalar
		Else
			PreDesc = ""
		End If
		cnAPI.Close()
		cnAPI.Dispose()
		
		ExtreureDescPressupost = PreDesc
		
	End Function
	''' <summary>
	''' Does the same as the budget description lookup, but for the item description.
	''' </summary>
	Public Function ExtreureDescPartida() As String
		
		Dim ssSQLpre1 As String
		Dim oCmd As OleDbCommand
		
		Dim cnAPI As New OleDbConnection(LaActual.CadenaConnexió)
		
		Dim ParDesc As String
		
		
		cnAPI.Open()
		If txtPartida.Text <> "" Then
			'Comprova que la partida existeix
			ssSQLpre1 = "Select ParDesc from Partides where ParCodi = ?"
			oCmd = New OleDbCommand(ssSQLpre1, cnAPI)
			oCmd.Parameters.AddWithValue("@ParCodi", txtPartida.Text)
			ParDesc = oCmd.ExecuteScalar
		Else
			ParDesc = ""
		End If
		cnAPI.Close()
		cnAPI.Dispose()
		
		ExtreureDescPartida = ParDesc
		
		
	End Function
	''' <summary>
	''' Hides the Ctrl+Enter hint for the control field once that box loses focus.
	''' </summary>
	Private Sub txtAsdControl_LostFcocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdControl.LostFocus
		lblCtrlReturnC.Visible = False
	End Sub
	
	''' <summary>
	''' On close, unticks the Assentaments item in the general menu and saves the form's position
	''' and size. Errors are only shown, so the form still closes.
	''' </summary>
	Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		Try
			pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
			Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
		Catch ex As Exception
			MsgBox((Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message), MsgBoxStyle.Exclamation)
		End Try
	End Sub
End Class
