' Loads one line of an accounting entry into an edit form, fills its labels from the entry header,
' the account and database lookups, and switches between home-currency and foreign-currency views.
' On save, btnSortir_Click validates the input and removes the line's old amount from the
' accumulated totals. It then rewrites the line, or splits it into one line per cost centre,
' refreshes the auxiliaries and adds the new amount back before closing. mAsdIdDet and
' mClsAssentCap must be set before the form loads, because Me_Load reads both. pbCCDistribCentres
' and pbValidacióPredefContínua are shared with code outside the form and drive how the save
' proceeds.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class frmAssentamentEdit
  Inherits System.Windows.Forms.Form

  ''' <summary>
  '''   Proporciona les eines necesàries per a modificar els detalls d'una línia de l'assentament
  ''' </summary>
#Region "frmAssentamentEdit - Esdeveniments de Controls -----------------------------------------"

  ''' <summary>
  ''' Runs before the form is shown. It sets mPrimeraActivació first, so that checking optDivisa
  ''' further down only toggles group visibility in optEuro_CheckedChanged and copies no amounts.
  ''' </summary>
  Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Dim vFrm As Object
    mPrimeraActivació = True
    Try
      ' Position and size come from saved settings; the last argument of each call is half or all
      ' of the main menu window's size.
      Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
      Me.Left = FormSettingLeft(Name, 10, 0, pbfrmMenúGeneral.Width / 2)
      Me.Width = FormSettingWidth(Name, Width, MinimumSize.Width, pbfrmMenúGeneral.Width)
      Me.Height = FormSettingHeight(Name, Height, MinimumSize.Height, pbfrmMenúGeneral.Height)
      Text = Trad(1360, "Modificació d'una línia d'assentament")
      ' Each control's Tag is a translation key passed to Trad with the current text as fallback.
      ' Only controls whose names start with "grp" or "pan" (any case) are searched one level
      ' deeper.
      For Each vFrm In Controls
        If vFrm.tag <> "" Then vFrm.text = Trad(vFrm.tag, vFrm.text)
        If LCase(VB.Left(vFrm.name, 3)) = "grp" Or LCase(VB.Left(vFrm.name, 3)) = "pan" Then
          For Each vSubFrm As Object In vFrm.Controls
            If vSubFrm.tag <> "" Then vSubFrm.text = Trad(vSubFrm.tag, vSubFrm.text)
          Next
        End If
      Next vFrm
      ' Clears the cost-centre distribution list, so a save from this form starts with no split
      ' unless one is built afresh.
      pbCCDistribCentres.Clear()

      grpDivisa.Left = grpEuros.Left
      ' The header is attached to the detail object before loading; the labels below read the
      ' header's diary, number and date through it.
      mClsAssentDet.clsAssentCap = mClsAssentCap

      mClsAssentDet.Carregar(mAsdIdDet)
      If LaActual.OpcióDivisa Then
        grpEuroDivisa.Visible = True
      Else
        grpEuroDivisa.Visible = False
        grpDivisa.Visible = False
      End If
      mClsCompte.Carregar(LaActual, mClsAssentDet.AsdCompte)

      ' With the cost option on, the height is reset to 700 when the account needs a cost centre,
      ' otherwise to 600. With the option off, the height from the saved settings stays.
      If LaActual.OpcióCostos Then
        If mClsCompte.ComCalCentreCost Then
          grpCentreCost.Visible = True
          Height = FormSettingHeight(Name, 700, 700, pbYmax)
        Else
          Height = FormSettingHeight(Name, 600, 600, pbYmax)
        End If
      End If

      With mClsAssentDet
        lblDiari.Text = .clsAssentCap.AscDiari
        lblNúmero.Text = .clsAssentCap.AscNúmero
        lblLínia.Text = .AsdLínia
        lblData.Text = .clsAssentCap.AscData
        lblAscIdCap.Text = .AsdIdCap
        lblAsdIdDet.Text = .AsdIdDet

        txtAsdCompte.Text = .AsdCompte
        lblNomCompte.Text = mClsCompte.ComDescripció
        lblSaldo.Text = Format(mClsCompte.ComSaldoFinal, "#,0.00")
        txtAsdDescripció.Text = .AsdDescripció
        txtAsdControl.Text = .AsdControl
        txtAsdRefDocument.Text = .AsdRefDocument
        ' A blank debit/credit marker defaults to "D".
        If Trim(.AsdDH) = "" Then txtAsdDH.Text = "D" Else txtAsdDH.Text = .AsdDH
        txtAsdImport.Text = Format(.AsdImport, "#,0.00")
        lblAsdnNota.Text = .AsdnNota
        btnNota0.Visible = (.AsdnIdDet = 0)
        btnNota1.Visible = (.AsdnIdDet <> 0)
        If lblPreDesc.Text = lblPreDesc.Name Then lblPreDesc.Text = ""
        If lblParDesc.Text = lblParDesc.Name Then lblParDesc.Text = ""
        Dim mPre As String = ""
        Dim mPar As String = ""
        Dim mDescr As String
        Dim mSQL As String
        Dim mCmd As OleDbCommand

        ' One connection serves the centre, budget and item lookups and is closed when the Using
        ' block ends.
        Using mCnn As New OleDbConnection(LaActual.CadenaConnexió)
        mCnn.Open()
        '* Recuperació del centre de cost
        If .AsdCentreCost <> "" Then
          mSQL = "Select CenDescripció from Centres where CenCodi = ?"
          mCmd = New OleDbCommand(mSQL, mCnn)
          mCmd.Parameters.AddWithValue("?", .AsdCentreCost)
          ' If no row matches, ExecuteScalar yields Nothing and the label shows empty.
          mDescr = mCmd.ExecuteScalar
        Else
          mCentre = ""
          mDescr = ""
        End If
        lblNomCentre.Text = mDescr
        '* Recuperació del pressupost
        If .PreId <> "" Then
          mSQL = "Select PreDesc from Pressupost where PreId = ?"
          mCmd = New OleDbCommand(mSQL, mCnn)
          mCmd.Parameters.AddWithValue("?", CLng(.PreId))
          mDescr = mCmd.ExecuteScalar
          ' The description and the code come from two separate queries on the same id. The code
          ' goes into txtPressupost and the description into lblPreDesc.
          mSQL = "Select PreCodi from Pressupost where PreId = ?"
          mCmd = New OleDbCommand(mSQL, mCnn)
          mCmd.Parameters.AddWithValue("?", CLng(.PreId))
          mPre = mCmd.ExecuteScalar
        Else
          .PreId = ""
          mDescr = ""
        End If
        lblPreDesc.Text = mDescr
        txtPressupost.Text = mPre
        '* Recuperació de la partida
        If .PrePParId <> "" Then
          mSQL = "Select ParDesc from Partides where ParId = ?"
          mCmd = New OleDbCommand(mSQL, mCnn)
          mCmd.Parameters.AddWithValue("?", CLng(.PrePParId))
          mDescr = mCmd.ExecuteScalar
          mSQL = "Select ParCodi from Partides where ParId = ?"
          mCmd = New OleDbCommand(mSQL, mCnn)
          mCmd.Parameters.AddWithValue("?", CLng(.PrePParId))
          mPar = mCmd.ExecuteScalar
        Else
          .PrePParId = ""
          mDescr = ""
        End If
        lblParDesc.Text = mDescr
        txtPartida.Text = mPar
        End Using
        ' Note visibility is finally decided by whether the note text is empty, replacing the
        ' choice made earlier from AsdnIdDet.
        If .AsdnNota = "" Then
          lblAsdnNota.Visible = False
          btnNota0.Visible = True
          btnNota1.Visible = False
        Else
          lblAsdnNota.Visible = True
          btnNota0.Visible = False
          btnNota1.Visible = True
        End If
        ' With the cost option on, the centre description is taken from mClsCentreCost, replacing
        ' the text from the SQL lookup.
        If LaActual.OpcióCostos Then
          txtAsdCentreCost.Text = .AsdCentreCost
          mClsCentreCost.Carregar(LaActual, .AsdCentreCost)
          lblNomCentre.Text = mClsCentreCost.CenDescripció
        End If
        If LaActual.OpcióDivisa Then
          txtImportEuros.Text = txtAsdImport.Text
          ' An empty currency or "EUR" shows the euro group and zeroes both rates and the foreign
          ' amount.
          If .AsdIdDivisa = "" Or .AsdIdDivisa = "EUR" Then
            grpDivisa.Visible = False
            grpEuros.Visible = True
            txtCanvi.Text = 0
            txtCanviInv.Text = 0
            txtAsdImportDivisa.Text = 0
          Else
            optDivisa.Checked = True
            grpDivisa.Visible = True
            grpEuros.Visible = False
            txtAsdImportDivisa.Text = Format(.AsdImportDivisa, "#,0.00")
            ' The rate is foreign over home and the inverse is home over foreign, both rounded to
            ' 5 places. Example: AsdImport 100 and AsdImportDivisa 110 give 1.1 and 0.90909.
            txtCanvi.Text = Math.Round(Divideix(.AsdImportDivisa, .AsdImport), 5)
            txtCanviInv.Text = Math.Round(Divideix(.AsdImport, .AsdImportDivisa), 5)

            txtAsdIdDivisa.Text = UCase(.AsdIdDivisa)
            optImportEur.Checked = True
            lblDIV.Text = txtAsdIdDivisa.Text
            mClsDivisa.Carregar(txtAsdIdDivisa.Text)
            lblDivisaDescripció.Text = mClsDivisa.DivDescripció
            lblCanvi.Text = txtAsdIdDivisa.Text & "/" & LaActual.SímbolMoneda
          End If
        End If
      End With

      ' In read-only mode the save and note buttons are disabled, so nothing can be written.
      btnSortir.Enabled = Not mNomesLectura
      btnNota0.Enabled = Not mNomesLectura
      btnNota1.Enabled = Not mNomesLectura
      btnNotaAnt.Enabled = Not mNomesLectura

      ' A saved start style of "Taula" or "Tabla" makes btnTriaCompte_Click use the classic
      ' account picker.
      Dim vPrimerMenu As String = GetSetting(Application.ProductName, "Settings", "EstilInicial", "")
      If vPrimerMenu = "Taula" Or vPrimerMenu = "Tabla" Then mEstilClassic = True
    Catch Ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  ''' <summary>
  ''' After zAnteriors runs, continuous predefined validation focuses the save button and sends
  ''' Enter, so the line is saved with no user input.
  ''' </summary>
  Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    Try
      zAnteriors()
      If pbValidacióPredefContínua Then
        btnSortir.Focus()
        SendKeys.Send("{ENTER}")
      End If

    Catch Ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' Visibility follows both option buttons on every change. The amount is copied between the euro
  ''' and foreign-currency boxes only after the first activation.
  ''' </summary>
  Private Sub optEuro_CheckedChanged(sender As Object, e As EventArgs) Handles optEuro.CheckedChanged
    Try
      grpEuros.Visible = optEuro.Checked
      grpDivisa.Visible = optDivisa.Checked
      If mPrimeraActivació Then Exit Sub
      If optDivisa.Checked Then ' importeuros --> importdivisa
        txtImportEuros.Text = txtAsdImport.Text
      Else ' importdivisa --> importeuros
        txtAsdImport.Text = txtImportEuros.Text
      End If

    Catch Ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' Shift+Enter saves and sets pbAutoNovaLínia. Any other key on the button clears the flag first.
  ''' </summary>
  Private Sub btnSortir_KeyDown(ByVal sender As Object, _
                          ByVal e As System.Windows.Forms.KeyEventArgs) Handles btnSortir.KeyDown

    pbAutoNovaLínia = False
    If e.KeyCode = Keys.Enter And e.Shift Then 'SHIFT-INTRO
      pbAutoNovaLínia = True
      btnSortir_Click(sender, e)
    End If

  End Sub

  ''' <summary>
  ''' Copies the account from the previous line into the box.
  ''' </summary>
  Private Sub lblCtrlReturnCm_Click(sender As Object, e As EventArgs) Handles lblCtrlReturnCm.Click
    txtAsdCompte.Text = mClsLíniaAnterior.AsdCompte
    txtAsdCompte.Focus()
  End Sub


#End Region


#Region "   Esdeveniments relacionats amb txtAsdCompte --------------------------------------------------------------"

  ''' <summary>
  ''' Remembers the account as it was on entry and shows the hint label for recalling the previous
  ''' line's value.
  ''' </summary>
  Private Sub txtAsdCompte_GotFocus(sender As Object, e As EventArgs) Handles txtAsdCompte.GotFocus
    mCompte = txtAsdCompte.Text
    txtAsdCompte.SelectAll()
    lblCtrlReturnCm.Visible = True
  End Sub

#End Region

#Region "  Esdeveniments relacionats amb txtPartida --------------------------------------------------------------"

  Private Sub txtPartida_GotFocus(sender As Object, e As EventArgs) Handles txtPartida.GotFocus
    txtPartida.SelectAll()
    lblCtrlReturnPar.Visible = True
  End Sub

#End Region

#Region "  Esdeveniments relacionats amb txtPressupost --------------------------------------------------------------"

  Private Sub txtPressupost_GotFocus(sender As Object, e As EventArgs) Handles txtPressupost.GotFocus
    txtPressupost.SelectAll()
    lblCtrlReturnPre.Visible = True
  End Sub

#End Region

#Region "  Esdeveniments relacionats amb els Botons ----------------------------------------------------------------------"

  ''' <summary>
  ''' Each failed check shows the save button again and returns, leaving the line and the totals
  ''' untouched.
  ''' </summary>
  Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
    Try
      If Not xComprovacioFinalAssigna() Then Exit Sub
      ' The continuous-validation flag is cleared for the checks and restored only after a full
      ' save. An early exit leaves it off, so Me_Shown-style automatic saving stops.
      Dim vValidContinua As Boolean = pbValidacióPredefContínua
      pbValidacióPredefContínua = False
      ' A filled control field triggers the duplicate check, which may cancel the save.
      If txtAsdControl.Text <> "" Then If zCancelarPerDuplicitat() Then Exit Sub
      ' Hiding the button keeps it from being pressed again while the checks run.
      btnSortir.Visible = False
      If Not zComprovarCompte(Trim(txtAsdCompte.Text), False, True, "", "", True) Then
        txtAsdCompte.Focus()
        btnSortir.Visible = True
        Exit Sub
      End If
      If txtAsdCentreCost.Visible = True Then
        If Not zComprovarCentre(Trim(txtAsdCentreCost.Text), False, True) Then
          txtAsdCentreCost.Focus()
          btnSortir.Visible = True
          Exit Sub
        Else
          mClsCentreCost.Carregar(LaActual, txtAsdCentreCost.Text)
          If mClsCentreCost.CenBloquejat Then
            MsgBox(Replace(Trad(1360.014, "El centre de cost # està bloquejat"), "#", Trim(txtAsdCentreCost.Text) & " " & mClsCentreCost.CenDescripció), MsgBoxStyle.Exclamation)
            txtAsdCentreCost.Focus()
            btnSortir.Visible = True
            Exit Sub
          End If
        End If
      End If
      Me.Cursor = Cursors.WaitCursor
      ' Both decisions are taken once, before any change. The old amount is removed with -1 and,
      ' after the update, the new one is added back with 1.
      mAcumular = wCalAcumular()
      mUpdatar = wCalUpdatar()
      If mAcumular Then
        If mClsAssentDet.AsdCompte <> "" Then mClsAssentDet.AcumularAssentament(-1)
      End If
      Dim vCanviAux As Boolean
      Dim vAsdTipus As String

      ' With zero or one distribution entries the current line is updated in place. One entry
      ' supplies its values, and no entries means a plain update.
      If pbCCDistribCentres.Count <= 1 Then
        vAsdTipus = wTipAuxLin(txtAsdCompte.Text, txtAsdDH.Text)
        ' A change in the auxiliary type calls wAuxiliars with "B". It then clears the type, saves
        ' and calls wAuxiliars with "A"; otherwise wAuxiliars gets "M".
        vCanviAux = (vAsdTipus <> mClsAssentDet.AsdTipus)
        If mUpdatar Then
          For Each vLinImprt As Array In pbCCDistribCentres
            wUpdatarAssentament(vLinImprt)
          Next
          If pbCCDistribCentres.Count = 0 Then wUpdatarAssentament()
        End If
        Me.Cursor = Cursors.Default
        wAuxiliars(IIf(vCanviAux, "B", "M"))
        Me.Cursor = Cursors.WaitCursor
        If vCanviAux Then mClsAssentDet.AsdTipus = ""
        If mAcumular Then
          If LaActual.OpcióCostos Then
            If Len(mClsAssentDet.AsdCentreCost) > 0 Then mClsCentreCost.FerSubCost(mClsAssentDet.AsdCompte)
          End If
          mClsAssentDet.AcumularAssentament(1)
        End If
        If vCanviAux Then
          mClsAssentDet.Desar()
          wAuxiliars("A", mClsAssentDet.AsdCompte, mClsAssentDet.AsdDH, mClsAssentDet.AsdControl)
        End If

      Else  ' distribuïm centres de cost: Es crea una línia per cada centre
        ' The first distribution entry reuses the line being edited. Each further entry gets a new
        ' line numbered after the header's last line.
        Dim vPrimer As Boolean = True
        Dim vImpDiv1 As Double
        Dim vImpDiv2 As Double
        Dim vImpDiv3 As Double
        Dim vLíniaN As Double
        ' Amounts are rounded to 2 decimals when LaActual.Euros is set, otherwise to whole units.
        vImpDiv1 = If(Len(Trim(txtAsdImport.Text)) = 0, 0, Math.Round(CDbl(txtAsdImport.Text), IIf(LaActual.Euros, 2, 0)))
        If Len(Trim(txtAsdImportDivisa.Text)) = 0 Then
          vImpDiv2 = 0
        Else
          vImpDiv2 = Math.Round(CDbl(txtAsdImportDivisa.Text), IIf(LaActual.Euros, 2, 0))
        End If
        vImpDiv3 = 0
        For Each vLinImprt As Array In pbCCDistribCentres
          If vPrimer Then
            vPrimer = False
          Else
            vLíniaN = mClsAssentCap.UltimAsdLinia() + 1
            With mClsAssentDet
              .Buidar()
              .AsdRefDocument = txtAsdRefDocument.Text
              .AsdIdCap = mClsAssentCap.AscIdCap
              .AsdLínia = vLíniaN
              .clsAssentCap = mClsAssentCap
              ' pbTriat is reset before CrearNouAssentDet and read afterwards as the new line's
              ' id.
              pbTriat = 0
              .CrearNouAssentDet()
              mAsdIdDet = CLng(pbTriat)
            End With
          End If
          vAsdTipus = wTipAuxLin(txtAsdCompte.Text, txtAsdDH.Text)
          vCanviAux = (vAsdTipus <> mClsAssentDet.AsdTipus)
          ' Each entry holds the centre at index 0, the budget at 1, the item at 2 and the amount
          ' at 3. These are written into the boxes so that wUpdatarAssentament saves them.
          txtAsdCentreCost.Text = vLinImprt(0)
          txtAsdImport.Text = vLinImprt(3)
          txtPressupost.Text = vLinImprt(1)
          txtPartida.Text = vLinImprt(2)
          vImpDiv3 = 0
          If grpDivisa.Visible Then
            If vImpDiv1 = 0 Then
              vImpDiv3 = 0
            Else
              ' The foreign amount is split in proportion to each line's share. Example: totals of
              ' 100 home and 110 foreign with a line of 40 give 44.
              vImpDiv3 = Math.Round((vImpDiv2 / vImpDiv1) * vLinImprt(3), 2) 'convert_percent
            End If
            txtAsdImportDivisa.Text = vImpDiv3
          End If

          wUpdatarAssentament(vLinImprt)
          Me.Cursor = Cursors.Default
          wAuxiliars(IIf(vCanviAux, "B", "M"))
          Me.Cursor = Cursors.WaitCursor
          If vCanviAux Then mClsAssentDet.AsdTipus = ""
          If mAcumular Then
            If LaActual.OpcióCostos Then
              If Len(mClsAssentDet.AsdCentreCost) > 0 Then mClsCentreCost.FerSubCost(mClsAssentDet.AsdCompte)
            End If
            mClsAssentDet.AcumularAssentament(1)
          End If
          If vCanviAux Then
            mClsAssentDet.Desar()
            wAuxiliars("A", mClsAssentDet.AsdCompte, mClsAssentDet.AsdDH, mClsAssentDet.AsdControl)
          End If

        Next
      End If
      ' Reached only after every line is saved, so the continuous-validation flag comes back only
      ' on success.
      pbValidacióPredefContínua = vValidContinua
      Me.Close()

    Catch Ex As Exception
    MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

#End Region

#Region "Esdeveniments relacionats amb el clicK de Botons ----------------------------------------------------------------------"

  ''' <summary>
  ''' When the picked account fails zComprovarCompte, the labels are cleared and the picker opens
  ''' again by recursion. An empty pick ends the loop.
  ''' </summary>
  Private Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click
    Dim vRepetir As Boolean = False
    Try
      mF1Actiu = True
      Dim vCptA As New clsGwCompte
      If mEstilClassic Then
        mCompte = TriaCompteClassic(txtAsdCompte.Text)
      Else
        mCompte = TriaCompte(txtAsdCompte.Text)
      End If
      If mCompte <> "" Then
        If zComprovarCompte(mCompte, False, True) Then
          txtAsdCompte.Text = mCompte
          vCptA.Carregar(LaActual, mCompte)
          lblNomCompte.Text = vCptA.ComDescripció
          lblSaldo.Text = Format(vCptA.ComSaldoFinal, LaActual.NumFormat)
          ' TAB moves focus past the account box before the cost-centre display is refreshed.
          SendKeys.Send("{TAB}")
          wVisualitzarCentre(txtAsdCompte.Text, txtAsdCentreCost.Text)
        Else
          lblNomCompte.Text = ""
          lblSaldo.Text = ""
          vRepetir = True
        End If
      End If
      mF1Actiu = False
      If vRepetir Then btnTriaCompte_Click(sender, e)
    Catch Ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub


#End Region


#Region "Esdeveniments relacionats amb l'escriptura dels Controls - Entrada de dades  ----------------------------------------------------------------------"

  Private Sub txtAsdCompte_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAsdCompte.KeyDown
    Try
      ' Ctrl+Enter or Ctrl+F12 recalls the previous line's account.
      If (e.KeyCode = Keys.Enter And e.Control) Or (e.KeyCode = Keys.F12 And e.Control) Then
        txtAsdCompte.Text = mClsLíniaAnterior.AsdCompte
        txtAsdCompte.Focus()
      End If
      If e.KeyCode = Keys.F1 Then btnTriaCompte_Click(sender, e)
      ' Key codes 113 to 123 are F2 to F12 (Keys.F1 is 112). Without Shift or Ctrl they map to
      ' TeclesDeFunció indices 0 to 10; for example, F2 gives index 0.
      If e.KeyCode >= 112 + 1 And e.KeyCode <= 112 + 11 _
      And e.Shift = False And e.Control = False Then
        txtAsdCompte.Text = LaActual.TeclesDeFunció(e.KeyCode - 112 - 1)
        txtAsdCompte.Select(txtAsdCompte.Text.Length, 0)
      End If
    Catch Ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

#End Region


End Class
