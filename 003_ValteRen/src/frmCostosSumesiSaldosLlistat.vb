' Gathers filter values for a cost-accounting listing and shows the listing through the report
' file SumesiSaldosCost.rpt. On load, the form translates its captions when the language is not
' "CA". It then fills default ranges from LaActual and from the cost accounts in the Comptes
' table. When the user lists, the accumulated totals can be checked first. The report is then
' loaded, every report table gets the current database path and password, the filters are passed
' as parameters, and the result opens in a separate viewer form. Closing the form unchecks its
' main-menu entry.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmCostosSumesiSaldosLlistat

  Private Sub frmCostosSumesiSaldosLlistat_FormClosing(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.FormClosingEventArgs) _
          Handles Me.FormClosing
    ' Clears the check mark on the menu entry that opened this form, so the menu shows it as
    ' closed.
    pbfrmMenúGeneral.mnuCostosSumesISaldos.Checked = False
  End Sub

  Private Sub frmCostosSumesiSaldosLlistat_Load(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles MyBase.Load

    Dim ContadorNivells As Integer
    Dim Periode As Integer
    Dim CentreMinMax() As String
    Dim StrSQL As String
    Dim ConMDB As OleDb.OleDbConnection = Nothing
    Dim daMDB As OleDb.OleDbDataAdapter
    Dim dtMDB As DataTable
    Dim drMDB As DataRow

    Try

      ' Actualitza el text del formulari.
      '----------------------------------
      If pbIdiomaActual <> "CA" Then
        ' Trad receives the Tag as key and the current text as fallback, and it only runs for
        ' languages other than "CA".
        If Me.Tag <> "" Then
          Me.Text = Trad(Me.Tag, Me.Text, False)
        End If
        For Each ctl As Object In Me.Controls
          If ctl.tag <> "" Then
            ctl.text = Trad(ctl.tag, ctl.text, False)
          End If
          ' Only controls whose name starts with "groupbox", in any case, are searched, and only
          ' one level deep; controls inside other containers keep their designer text.
          If LCase(Strings.Left(ctl.name, 8)) = "groupbox" Then
            For Each ctlG As Object In ctl.Controls
              If ctlG.tag <> "" Then
                ctlG.text = Trad(ctlG.tag, ctlG.text, False)
              End If
            Next
          End If
        Next
      End If

      lblProcésEnCurs.Text = ""
      lblProcésEnCurs.Visible = False
      ' The ReDim is overwritten at once by LaActual.CentreMinMax, where index 0 fills the lower
      ' box and index 1 the upper box.
      ReDim CentreMinMax(1)

      ' posem valors inicials als camps
      '--------------------------------
      CentreMinMax = LaActual.CentreMinMax
      txtCentreA.Text = CentreMinMax(0)
      txtCentreA.MaxLength = LaActual.LongitudCentreCostOperatiu
      txtCentreZ.Text = CentreMinMax(1)
      txtCentreZ.MaxLength = LaActual.LongitudCentreCostOperatiu

      ' The codes come ordered, so the first row holds the lowest cost account and the last row
      ' the highest.
      StrSQL = "Select ComCodi From Comptes Where ComCostos Order by ComCodi"

      ConMDB = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
      ConMDB.Open()
      daMDB = New OleDb.OleDbDataAdapter(StrSQL, ConMDB)
      dtMDB = New DataTable
      daMDB.Fill(dtMDB)

      ' With no cost accounts, both code boxes keep their designer text.
      If dtMDB.Rows.Count > 0 Then

        drMDB = dtMDB.Rows.Item(0)
        ' The lower bound is cut to the length of the first level; with Nivells(0) = 3, a first
        ' code "6000012" gives "600".
        txtCodiA.Text = Strings.Left(drMDB("ComCodi") & "", LaActual.Nivells(0))
        '_____________________________________________________________________________
        drMDB = dtMDB.Rows.Item(dtMDB.Rows.Count - 1)
        ' The upper bound is padded with nines and then cut to NivellMaxLong, so it reaches every
        ' sub-code of the last account; "629" with a length of 6 gives "629999".
        txtCodiZ.Text = Strings.Left(drMDB("ComCodi") & "999999999", LaActual.NivellMaxLong)
      End If

      dtMDB.Dispose()
      daMDB.Dispose()
      ConMDB.Close()
      ConMDB.Dispose()

      For ContadorNivells = 1 To LaActual.NivellsQuants
        comboNivellsZ.Items.Add(LaActual.Nivells(ContadorNivells - 1))
      Next
      ' Preselects the last level added, which is the final entry of Nivells.
      comboNivellsZ.SelectedIndex = LaActual.NivellsQuants - 1

      ' Llista, i selecciona, els períodes que es proposen
      '---------------------------------------------------
      For Periode = 1 To 14
        ' Each item is prefixed with its own index, so the list index equals the period number;
        ' items 14 and 15 are the two "all" options added below.
        ListPeriodes.Items.Add(CStr(Periode - 1) & " - " & UCase(LaActual.Periodes(Periode - 1)))
      Next
      ListPeriodes.Items.Add("14 - " & Trad(3200.021, "Tots els periodes", False))
      ListPeriodes.Items.Add("15 - " & Trad(3200.022, "Tots els trimestres", False))

      ' The initial period is the one MesToPer maps from the current month.
      ListPeriodes.SelectedIndex = LaActual.MesToPer(CByte(DateAndTime.Today.Month))

    Catch ex As Exception
      If ConMDB IsNot Nothing Then ConMDB.Dispose()
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub btnTriaCentreA_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnTriaCentreA.Click

    Dim Txt As String

    Txt = txtCentreA.Text

    ' An empty result from TriaCentre leaves the box unchanged.
    Txt = TriaCentre(Txt)

    If Txt <> "" Then
      txtCentreA.Text = Txt
    End If
  End Sub

  Private Sub btnTriaCentreZ_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnTriaCentreZ.Click

    Dim Txt As String

    Txt = txtCentreZ.Text

    Txt = TriaCentre(Txt)

    If Txt <> "" Then
      txtCentreZ.Text = Txt
    End If
  End Sub

  Private Sub btnLlistar_Click(ByVal sender As System.Object, _
          ByVal e As System.EventArgs) Handles btnLlistar.Click

    Dim strTxt As String
    Dim Periode As Integer
    Dim frmCrViewer As New frmCrViewer
    Dim myTables As Tables
    Dim myTable As Table
    Dim myTableLogOnInfos As New TableLogOnInfos
    Dim myTableLogOnInfo As New TableLogOnInfo
    Dim myConnectionInfo As New ConnectionInfo

    Try

      ' The list index is used directly as the period number, including 14 and 15.
      Periode = ListPeriodes.SelectedIndex

      ' comprovar els acumulats
      '------------------------
      If chkVerificació.Checked Then
        lblProcésEnCurs.Visible = True
        Cursor = Cursors.WaitCursor
        lblProcésEnCurs.Text = "(" & Periode & ") " & Trad(3200.002, "Comprovant els valors acumulats...", False)
        lblProcésEnCurs.Refresh()

        ' When the check fails, the default button is No; answering No disposes the unused viewer
        ' and lists nothing.
        If Not LaActual.ComprovarAcumulatsCostos(Periode) Then
          Cursor = Cursors.Default
          If MsgBox(Trad(3200.011, "Hi ha errors en els acumulats.", False) & _
              fCR(1) & _
              Trad(3200.012, "Voleu imprimir de totes maneres el balanç ?", False), _
                  MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, Nothing) = vbNo Then
            Cursor = Cursors.Default
            frmCrViewer.Dispose()
            Exit Sub
          End If
        End If
      End If

      lblProcésEnCurs.Text = "loading SumesiSaldosCost.rpt"
      lblProcésEnCurs.Refresh()

      ' Connexió amb CR
      ' ______________
      With myConnectionInfo
        ' These credentials are applied to every table in the report, so the report reads the
        ' current company's database.
        .Password = LaActual.PasswordMDB
        .DatabaseName = LaActual.Camí
      End With

      frmCrViewer.mCryRpt.Load(Application.StartupPath & "\SumesiSaldosCost.rpt")

      myTables = frmCrViewer.mCryRpt.Database.Tables

      For Each myTable In myTables
        myTableLogOnInfo = myTable.LogOnInfo
        myTableLogOnInfo.ConnectionInfo = myConnectionInfo
        myTable.ApplyLogOnInfo(myTableLogOnInfo)
      Next

      ' Heading text made of the period name and year for the selected index.
      strTxt = LaActual.Periodes(Periode) & "/" & LaActual.PeriodesAny(Periode)

      ' fórmules
      '---------
      PasParamCR(frmCrViewer.mCryRpt, "pColorSigne", chkColorSigne.Checked)
      PasParamCR(frmCrViewer.mCryRpt, "pCentreA", Trim(txtCentreA.Text))
      PasParamCR(frmCrViewer.mCryRpt, "pCentreZ", Trim(txtCentreZ.Text))
      PasParamCR(frmCrViewer.mCryRpt, "pCompteA", Trim(txtCodiA.Text))
      PasParamCR(frmCrViewer.mCryRpt, "pCompteZ", Trim(txtCodiZ.Text))
      PasParamCR(frmCrViewer.mCryRpt, "pEuros", LaActual.Euros)
      PasParamCR(frmCrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
      PasParamCR(frmCrViewer.mCryRpt, "pInactius", chkInactius.Checked)
      PasParamCR(frmCrViewer.mCryRpt, "pNivellCentres", LaActual.LongitudCentreCostOperatiu)
      PasParamCR(frmCrViewer.mCryRpt, "pNivell0", LaActual.Nivells(0))
      ' CInt throws on non-numeric combo text, and the Catch below reports that error.
      PasParamCR(frmCrViewer.mCryRpt, "pNivellMax", CInt(comboNivellsZ.Text))
      PasParamCR(frmCrViewer.mCryRpt, "pNomComptabilitat", LaActual.Nom)
      PasParamCR(frmCrViewer.mCryRpt, "pPeriode", Periode)
      PasParamCR(frmCrViewer.mCryRpt, "pPeriodeText", strTxt)

      With frmCrViewer.CrystalReportViewer1
        .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        .ReportSource = frmCrViewer.mCryRpt
        .Refresh()
      End With

      With frmCrViewer
        ' Appends this form's title to the viewer's caption.
        .Text &= ":  " & Text
      End With

      frmCrViewer.Show()

      lblProcésEnCurs.Text = ""
      lblProcésEnCurs.Visible = False
      Cursor = Cursors.Default

    Catch ex As Exception
      Cursor = Cursors.Default
      ' On any failure, the report and the viewer are disposed before the message, so no
      ' half-built viewer stays open.
      frmCrViewer.mCryRpt.Dispose()
      frmCrViewer.Dispose()
      MsgBox(ex.Message)
    End Try

  End Sub

End Class
