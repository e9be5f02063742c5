' Builds a customer report from a filter form and shows it in a Crystal Reports viewer. The form
' takes an optional agent and customer account, payment-type and situation checkboxes, a due-date
' range and two safety margins. On Load it translates captions and sets defaults. The lost-focus
' and picker handlers keep each code box and its description label in step, and an empty code
' means all. Listing first runs an UPDATE that fills report-only columns in ccCartera, then loads
' ccEfectesClient.rpt, points every report table at the same database and passes the filters as
' report parameters.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms

Public Class frmCCLlistatEfectesClient
  Private mClsGwCompteBanc As New clsGwCompte
  ''' <summary>
  ''' Lowest (index 0) and highest (index 1) due dates read on Load; they seed the date boxes and
  ''' are the fallback when a box is empty at listing time.
  ''' </summary>
  Private mMinMaxVnc(1) As Date

  ''' <summary>
  ''' Opens the agent picker seeded with the current code. A non-empty result sets the code and
  ''' takes its description from pbTriatDescripció, while an empty result resets the filter to all.
  ''' </summary>
  Private Sub btnTriaAgent_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaAgent.Click
    Dim sResultat As String
    If Me.txtAgent.Text = "" Then
      sResultat = ""
    Else
      sResultat = Me.txtAgent.Text
    End If
    sResultat = modValteRen.TriaAgent(sResultat)
    If Not sResultat = "" Then
      Me.txtAgent.Text = sResultat
      Me.lblAgNom.Text = pbTriatDescripció
    Else
      Me.txtAgent.Text = ""
      Me.lblAgNom.Text = Trad(113, "Tots", False)
    End If
  End Sub

  Private Sub txtAgent_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtAgent.LostFocus
    ' The typed code goes through ExpandirPunt with LaActual.NivellMaxLong before the lookup, so
    ' the stored text is the form the lookup and the report receive.
    Me.txtAgent.Text = ExpandirPunt(Me.txtAgent.Text, LaActual.NivellMaxLong)
    If Me.txtAgent.Text = "" Then
      Me.lblAgNom.Text = Trad(113, "Tots", False)
    Else
      Dim clsAgent As New clsGWCCAgent
      clsAgent.Carregar(LaActual, Me.txtAgent.Text)
      Me.lblAgNom.Text = clsAgent.AgNom
      clsAgent = Nothing
    End If
  End Sub

  Private Sub btnTriaCompte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompte.Click
    ' The button and F1 in txtCompte both open the same account picker.
    txtTriaCompte(Me.txtCompte, Me.lblComDescripció)
  End Sub

  Private Sub txtCompte_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCompte.KeyDown
    If e.KeyValue = Keys.F1 Then txtTriaCompte(Me.txtCompte, Me.lblComDescripció)
  End Sub

  Private Sub txtCompte_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCompte.LostFocus
    Me.txtCompte.Text = ExpandirPunt(Me.txtCompte.Text, LaActual.NivellMaxLong)
    If Me.txtCompte.Text = "" Then
      Me.lblComDescripció.Text = Trad(113, "Tots", False)
    Else
      Dim clsCompte As New clsGwCompte
      clsCompte.Carregar(LaActual, Me.txtCompte.Text, Nothing)
      Me.lblComDescripció.Text = clsCompte.ComDescripció
      clsCompte = Nothing
    End If
  End Sub

  Private Sub frmCCLlistatEfectesClient_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Clears the check mark on the menu entry that opens this form, so the menu shows it as
    ' closed.
    pbfrmMenúGeneral.mnuLlistatsCCLlistatEfectesClient.Checked = False
  End Sub

  Private Sub frmCCLlistatEfectesClient_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    ' Enter moves focus like Tab and is swallowed; Escape closes the form.
    If CStr(e.KeyChar) = Microsoft.VisualBasic.ControlChars.Cr Then
      SendKeys.Send("{TAB}")
      e.Handled = True
    End If
    If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then Me.Close()
  End Sub

  Private Sub frmCCLlistatEfectesClient_Load(sender As Object, e As EventArgs) Handles Me.Load
    Try
      ' Captions are translated only for languages other than CA. Each control whose Tag holds a
      ' text id is translated, and the search goes one level into controls whose name starts with
      ' "grp".
      If pbIdiomaActual <> "CA" Then
        If Me.Tag <> "" Then Me.Text = modGemWinComú.Trad(Me.Tag, Me.Text, False)
        For Each oControl In Me.Controls
          If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
          If LCase(Microsoft.VisualBasic.Left(oControl.name, 3)) = "grp" Then
            For Each xSubControl In oControl.Controls()
              If xSubControl.tag <> "" Then xSubControl.text = Trad(xSubControl.tag, xSubControl.text, False)
            Next
          End If
        Next
      End If

      Me.txtAgent.Text = ""
      Me.lblAgNom.Text = Trad(113, "Tots", False)
      Me.txtCompte.Text = ""
      Me.lblComDescripció.Text = Trad(113, "Tots", False)

      ' Defaults the due-date range to the full span of existing due dates.
      mMinMaxVnc = LaActual.ccEfectesVencimentMinMax
      Me.txtVencimentA.Text = mMinMaxVnc(0)
      Me.txtVencimentZ.Text = mMinMaxVnc(1)

      ' All four payment types are selected by default. All situations are selected except fully
      ' collected and grouped.
      Me.chk__.Checked = True
      Me.chkRF.Checked = True
      Me.chkXE.Checked = True
      Me.chkGI.Checked = True

      Me.chkPendent.Checked = True
      Me.chkGestióCobr.Checked = True
      Me.chkDescomptat.Checked = True
      Me.chkCobratRisc.Checked = True
      Me.chkCobratTotal.Checked = False
      Me.chkAgrupat.Checked = False
      Me.chkAnulat.Checked = True

      ' Default margins, passed to the report as pDiesSeguretatXec and pDiesSeguretatRem.
      Me.txtMargeXecs.Text = 2
      Me.txtMargeRemeses.Text = 20

    Catch ex As Exception
      MsgBox("frmCCLlistatEfectesClient_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    End Try
  End Sub

  Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click
    ' Both dates must parse. The message is in Spanish unless the company language is CA or AN.
    If Not IsDate(Me.txtVencimentA.Text) Or Not IsDate(Me.txtVencimentZ.Text) Then
      MsgBox(IIf(LaActual.Idioma <> "CA" And LaActual.Idioma <> "AN",
                   "Entre un intervalo correcto de fechas de vencimiento",
                   "Entreu un interval correcte de dates de venciment"))
      Me.txtVencimentA.Focus()
    Else
      Try
        Me.Cursor = Cursors.WaitCursor
        Dim xFrm As New frmCrViewer

        Using miConnexió As New OleDbConnection(LaActual.CadenaConnexió)
        miConnexió.Open()
        ' The joins keep every ccCartera row and fill CarCryRep columns the report reads. The bank
        ' is the discount remittance bank if non-empty, else the remittance bank, else the
        ' collection-management bank. For example, with no discount bank and remittance bank R,
        ' the column gets R. The cheque value date, bank and amount come from the cheque linked
        ' through the collection header.
        Dim mSql As String = "UPDATE (ccGesCobCap RIGHT JOIN ccGesCobDet ON ccGesCobCap.GesCobCapId = ccGesCobDet.GesCobDetRemesa) RIGHT JOIN (ccDescCap RIGHT JOIN ((ccCobrCap LEFT JOIN ccXecs ON ccCobrCap.CobrCapXec = ccXecs.XecId) RIGHT JOIN (ccRemCap RIGHT JOIN (((ccCartera LEFT JOIN ccRemDet ON ccCartera.CarId = ccRemDet.RemDetEfecte) LEFT JOIN ccCobrDet ON ccCartera.CarId = ccCobrDet.CobrDetEfecte) LEFT JOIN ccDescDet ON ccCartera.CarId = ccDescDet.DescDetEfecte) ON ccRemCap.RemCapId = ccRemDet.RemDetRemesa) ON ccCobrCap.CobrCapId = ccCobrDet.CobrDetCobrament) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa) ON ccGesCobDet.GesCobDetEfecte = ccCartera.CarId SET " &
          "ccCartera.CarCryRepBanc = IIf(Len([DescCapBanc])<>0,[DescCapBanc],IIf(Len([RemCapBanc])<>0,[RemCapBanc],[GesCobCapBanc])), " &
          "ccCartera.CarCryRepXecDataValor = [XecDataValor], ccCartera.CarCryRepXecBanc = [XecBanc], ccCartera.CarCryRepXecImport = [XecImport]"

        ' The adapter only carries the command, and the UPDATE runs at once through
        ' ExecuteNonQuery.
        Dim miAdaptador As New OleDbDataAdapter()
        Dim miComando = New OleDbCommand(mSql, miConnexió)
        miAdaptador.UpdateCommand = miComando
        Dim x As Long = miAdaptador.UpdateCommand.ExecuteNonQuery()
        miConnexió.Close()
        End Using

        Me.Cursor = Cursors.WaitCursor
        Dim logoninfos As New TableLogOnInfos
        Dim logoninfo As New TableLogOnInfo
        Dim connectionInfo As New ConnectionInfo
        ' The report file must sit in the application's startup folder.
        xFrm.mCryRpt.Load(Application.StartupPath & "\ccEfectesClient.rpt")
        With connectionInfo
          .DatabaseName = LaActual.Camí
          .Password = LaActual.PasswordMDB
        End With
        With xFrm.mCryRpt.Database.Tables
          ' Each table gets the company database path and password, so the report reads the data
          ' the UPDATE just wrote.
          For Each aTable In CType(xFrm.mCryRpt.Database.Tables, CrystalDecisions.CrystalReports.Engine.Tables)
            logoninfo = aTable.logoninfo
            logoninfo.ConnectionInfo = connectionInfo
            aTable.ApplyLogOnInfo(logoninfo)
          Next
        End With

        PasParamCR(xFrm.mCryRpt, "pIdioma", LaActual.Idioma)
        PasParamCR(xFrm.mCryRpt, "pNomEmpresa", LaActual.Nom)
        ' A blank code is sent as the "#TOTS#" marker meaning no filter. The description
        ' parameters join the code and its label text.
        PasParamCR(xFrm.mCryRpt, "pClient", IIf(Me.txtCompte.Text = "", "#TOTS#", Trim(Me.txtCompte.Text)))
        PasParamCR(xFrm.mCryRpt, "pDescrClient", Me.txtCompte.Text & " " & Me.lblComDescripció.Text)
        PasParamCR(xFrm.mCryRpt, "pAgent", IIf(Me.txtAgent.Text = "", "#TOTS#", Trim(Me.txtAgent.Text)))
        PasParamCR(xFrm.mCryRpt, "pDescrAgent", Me.txtAgent.Text & " " & Me.lblAgNom.Text)

        PasParamCR(xFrm.mCryRpt, "pFP__", Me.chk__.Checked)
        PasParamCR(xFrm.mCryRpt, "pFPGI", Me.chkGI.Checked)
        PasParamCR(xFrm.mCryRpt, "pFPRF", Me.chkRF.Checked)
        PasParamCR(xFrm.mCryRpt, "pFPXE", Me.chkXE.Checked)

        PasParamCR(xFrm.mCryRpt, "pSit_", Me.chkPendent.Checked)
        PasParamCR(xFrm.mCryRpt, "pSitD", Me.chkDescomptat.Checked)
        PasParamCR(xFrm.mCryRpt, "pSitCR", Me.chkCobratRisc.Checked)
        PasParamCR(xFrm.mCryRpt, "pSitCT", Me.chkCobratTotal.Checked)
        PasParamCR(xFrm.mCryRpt, "pSitZ", Me.chkAnulat.Checked)
        PasParamCR(xFrm.mCryRpt, "pSitG", Me.chkGestióCobr.Checked)
        PasParamCR(xFrm.mCryRpt, "pSit@", Me.chkAgrupat.Checked)

        ' An empty date box takes the stored min or max and is also refreshed on screen.
        If Me.txtVencimentA.Text = "" Then Me.txtVencimentA.Text = mMinMaxVnc(0)
        PasParamCR(xFrm.mCryRpt, "pVencimentA", CDate(Me.txtVencimentA.Text))
        If Me.txtVencimentZ.Text = "" Then Me.txtVencimentZ.Text = mMinMaxVnc(1)
        PasParamCR(xFrm.mCryRpt, "pVencimentZ", CDate(Me.txtVencimentZ.Text))
        ' A margin that is not numeric makes CLng throw, and the Catch below restores the cursor
        ' and shows the message.
        PasParamCR(xFrm.mCryRpt, "pDiesSeguretatRem", CLng(Me.txtMargeRemeses.Text))
        PasParamCR(xFrm.mCryRpt, "pDiesSeguretatXec", CLng(Me.txtMargeXecs.Text))
        With xFrm.CrystalReportViewer1
          ' Hides the side tool panel, binds the loaded report and refreshes the viewer.
          .ToolPanelView = ToolPanelViewType.None
          .ReportSource = xFrm.mCryRpt
          .Refresh()
        End With
        ' Appends this form's caption to the viewer's title so several open viewers can be told
        ' apart.
        xFrm.Text = xFrm.Text & ":  " & Me.Text
        xFrm.Show()
        Me.Cursor = Cursors.Default
      Catch ex As Exception
        Me.Cursor = Cursors.Default
        MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
      End Try
    End If
  End Sub

  Private Sub txtVencimentA_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVencimentA.KeyDown
    If e.KeyValue = Keys.F1 Then xTxtTriaData(Me.txtVencimentA)
  End Sub

  Private Sub txtVencimentA_LostFocus(sender As Object, e As EventArgs) Handles txtVencimentA.LostFocus
    ' The text is replaced by whatever ComprovarDates returns for the box.
    Me.txtVencimentA.Text = ComprovarDates(Me.txtVencimentA, True)
  End Sub

  Private Sub btnCalendarA_Click(sender As Object, e As EventArgs) Handles btnCalendarA.Click
    xTxtTriaData(Me.txtVencimentA)
  End Sub

  Private Sub txtVencimentZ_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVencimentZ.KeyDown
    If e.KeyValue = Keys.F1 Then xTxtTriaData(Me.txtVencimentZ)
  End Sub

  Private Sub txtVencimentZ_LostFocus(sender As Object, e As EventArgs) Handles txtVencimentZ.LostFocus
    Me.txtVencimentZ.Text = ComprovarDates(Me.txtVencimentZ, True)
  End Sub

  Private Sub btnCalendarZ_Click(sender As Object, e As EventArgs) Handles btnCalendarZ.Click
    xTxtTriaData(Me.txtVencimentZ)
  End Sub

  ''' <summary>
  ''' Shared account picker for a code box and its label. A blank code starts the search from "430".
  ''' An empty result resets both to all.
  ''' </summary>
  Private Sub txtTriaCompte(ByVal xTxtCodi As System.Windows.Forms.TextBox, ByVal xLblDescripció As System.Windows.Forms.Label)
    Dim sResultat As String
    If xTxtCodi.Text = "" Then
      sResultat = "430"
    Else
      sResultat = xTxtCodi.Text
    End If

    sResultat = modValteRen.TriaCompte(sResultat)
    If Not sResultat = "" Then
      xTxtCodi.Text = sResultat
      xLblDescripció.Text = pbTriatCompteDescripció
    Else
      xTxtCodi.Text = ""
      xLblDescripció.Text = Trad(113, "Tots", False) 'Tots
    End If
  End Sub

  ''' <summary>
  ''' Opens the calendar at the box's date, or at today if the text is not a date. The box changes
  ''' only when Calendari returns something other than the default Date value.
  ''' </summary>
  Private Sub xTxtTriaData(ByVal xControl As System.Windows.Forms.TextBox)
    Dim DatXX As Date = Today.Date
    If IsDate(xControl.Text) Then DatXX = xControl.Text
    DatXX = Calendari(DatXX)
    If Not DatXX = Nothing Then xControl.Text = DatXX
  End Sub
End Class
