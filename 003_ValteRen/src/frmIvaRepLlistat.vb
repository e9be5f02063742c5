''' <summary>
''' Collects filter choices for a listing built from the report file IvaRepercutit.rpt and opens it
''' in a Crystal Reports viewer form. On load, each filter combo gets a leading "all" entry followed
''' by the values LaActual returns. Load also restores the saved numbering-check option and
''' translates captions. The date or number option decides which range inputs are visible. The list
''' button turns the combo selections into report parameters, points every report table at
''' LaActual's database and shows the viewer. The print date is shared through pbDataImpressió, read
''' on load and written back when listing.
''' </summary>
Public Class frmIvaRepLlistat

  Private Sub frmIvaRepLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    ' The Boolean is saved as text ("True"/"False") so that CBool on the next load can read it
    ' back.
    Call SaveSetting(Application.ProductName, "Settings", "IVRCompNumFac", CStr(chkComprovarNumeració.Checked))
    ' Clears the check on the general menu's mnuLlistatsIvaRep item whenever this form closes.
    pbfrmMenúGeneral.mnuLlistatsIvaRep.Checked = False
  End Sub

  Private Sub frmIvaRepLlistat_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    ' --------------------------------------------------------------------------------------------------------------------
    ' Data de creació: 13/11/2011
    ' --------------------------------------------------------------------------------------------------------------------

    Dim I As Integer = 0

    Try
      ' The number range defaults to 1–99999, and the date range to LaActual's start and end
      ' dates.
      txtNúmeroA.Text = CStr(1)
      txtNúmeroZ.Text = CStr(99999)
      DateTimePickerA.Value = LaActual.DataInici
      DateTimePickerZ.Value = LaActual.DataFi

      ' With no saved setting the default text "False" is used, so the box starts unchecked.
      chkComprovarNumeració.Checked = CBool(GetSetting(Application.ProductName, "Settings", "IVRCompNumFac", CStr(False)))

      ' Item 0 of every combo is the "all" entry, and btnLlistar_Click compares against Items(0)
      ' to detect "no filter". If LaActual returns Nothing, the combo holds only this entry.
      comboResum.Items.Add(Trad(113, "Tots", False))
      Dim arrResums() As String = LaActual.IvaRepResums()
      If Not IsNothing(arrResums) Then
        For I = 0 To arrResums.Count - 1
          comboResum.Items.Add(arrResums(I))
        Next I
      End If
      ' Starts each combo on the "all" entry.
      comboResum.Text = CStr(comboResum.Items(0))

      comboSèrie.Items.Add(Trad(113.001, "Totes", False))
      Dim arrSèries() As String = LaActual.IvaRepSèries()
      If Not IsNothing(arrSèries) Then
        For I = 0 To arrSèries.Count - 1
          comboSèrie.Items.Add(arrSèries(I))
        Next I
      End If
      comboSèrie.Text = CStr(comboSèrie.Items(0))

      comboCompte.Items.Add(Trad(113, "Tots", False))
      Dim arrComptes() As String = LaActual.IvaRepComptesUsats(False)
      If Not IsNothing(arrComptes) Then
        For I = 0 To arrComptes.Count - 1
          comboCompte.Items.Add(arrComptes(I))
        Next I
      End If
      comboCompte.Text = CStr(comboCompte.Items(0))

      comboNif.Items.Add(Trad(113, "Tots", False))
      Dim arrNifs() As String = LaActual.IvaRepNifs()
      If Not IsNothing(arrNifs) Then
        For I = 0 To arrNifs.Count - 1
          comboNif.Items.Add(arrNifs(I))
        Next I
      End If
      comboNif.Text = CStr(comboNif.Items(0))

      comboPaís.Items.Add(Trad(113, "Tots", False))
      Dim arrPaïsos() As String = LaActual.IvaRepPaïsos()
      If Not IsNothing(arrPaïsos) Then
        For I = 0 To arrPaïsos.Count - 1
          comboPaís.Items.Add(arrPaïsos(I))
        Next I
      End If
      comboPaís.Text = CStr(comboPaís.Items(0))

      DateTimePicker1.Value = pbDataImpressió

      ' Canviar idioma del formulari.
      '
      If pbIdiomaActual <> "CA" Then

        ' Translation runs only when the language is not CA. A non-empty Tag is the lookup key and
        ' the current text is the fallback.
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

        For Each control In Me.Controls
          If control.tag <> "" Then control.text = Trad(control.tag, control.text, False)

          ' Only one level inside controls whose name starts with "groupbox" is translated.
          ' Controls nested deeper keep their text.
          If LCase(Microsoft.VisualBasic.Left(control.name, 8)) = "groupbox" Then

            For Each conGru In control.Controls
              If conGru.tag <> "" Then conGru.text = Trad(conGru.tag, conGru.text, False)
            Next
          End If

        Next
      End If

      Exit Sub

    Catch ex As Exception
      ' Any failure is only shown, and the combos stay as far as they were filled.
      MsgBox(ex.Message)
      Exit Sub
    End Try

  End Sub

  ''' <summary>
  ''' Both range groups are set from the current option state. When optData and optNúmero share a
  ''' container, checking either one raises this event.
  ''' </summary>
  Private Sub optData_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optData.CheckedChanged
    lblDataA.Visible = optData.Checked
    lblDataZ.Visible = optData.Checked
    DateTimePickerA.Visible = optData.Checked
    DateTimePickerZ.Visible = optData.Checked
    lblNúmeroA.Visible = optNúmero.Checked
    lblNúmeroZ.Visible = optNúmero.Checked
    txtNúmeroA.Visible = optNúmero.Checked
    txtNúmeroZ.Visible = optNúmero.Checked

  End Sub

  Private Sub btnLlistar_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistar.Click
    Dim Llistat As New frmCrViewer

    Dim Tbl As CrystalDecisions.Shared.TableLogOnInfos = New CrystalDecisions.Shared.TableLogOnInfos()
    Dim TblLInfo As CrystalDecisions.Shared.TableLogOnInfo = New CrystalDecisions.Shared.TableLogOnInfo()
    Dim Cnct As CrystalDecisions.Shared.ConnectionInfo = New CrystalDecisions.Shared.ConnectionInfo()
    Dim Tablas As CrystalDecisions.CrystalReports.Engine.Tables

    Dim CodiCompte, CodiSèrie, CodiNIF, CodiResum, CodiPaïs As String
    Dim lRetorn As Int32

    Me.Cursor = Cursors.WaitCursor
    Try

      CodiResum = comboResum.Text
      ' "All" becomes an empty string for resum and compte, but "*TOTS*" for sèrie, NIF and país.
      ' Each is passed to the report as set here.
      If CodiResum = comboResum.Items(0) Then CodiResum = ""

      CodiCompte = comboCompte.Text
      If CodiCompte = comboCompte.Items(0) Then CodiCompte = ""

      ' Entries shaped as "code · description" are cut to the code. For example, in "4300 ·
      ' Client" InStr finds " · " at 5, so Left(…, 4) gives "4300".
      lRetorn = InStr(CodiCompte, " · ")
      If lRetorn <> 0 Then CodiCompte = Microsoft.VisualBasic.Left(CodiCompte, lRetorn - 1)

      CodiSèrie = comboSèrie.Text
      If CodiSèrie = comboSèrie.Items(0) Then CodiSèrie = "*TOTS*"

      CodiNIF = comboNif.Text
      If CodiNIF = comboNif.Items(0) Then CodiNIF = "*TOTS*"

      lRetorn = InStr(CodiNIF, " · ")
      If lRetorn <> 0 Then CodiNIF = Microsoft.VisualBasic.Left(CodiNIF, lRetorn - 1)

      CodiPaïs = comboPaís.Text
      If CodiPaïs = comboPaís.Items(0) Then CodiPaïs = "*TOTS*"

      ' The report file is read from the application's startup folder.
      Llistat.mCryRpt.Load(Application.StartupPath & "\IvaRepercutit.rpt")

      With Cnct
        .DatabaseName = LaActual.Camí
        .Password = LaActual.PasswordMDB
      End With

      Tablas = Llistat.mCryRpt.Database.Tables
      ' Every table gets the database path and password, so the report reads LaActual's file
      ' rather than the one stored in the report.
      For Each Tabla In Tablas
        TblLInfo = Tabla.LogOnInfo
        TblLInfo.ConnectionInfo = Cnct
        Tabla.ApplyLogOnInfo(TblLInfo)
      Next

      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pCodiCompte", Trim(CodiCompte))
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pCodiResum", Trim(CodiResum))
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDetallVisible", chkDetall.Checked)

      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pEuros", LaActual.Euros)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pIdioma", LaActual.Idioma)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNomEmpresa", LaActual.Nom)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pResumVisible", chkResum.Checked)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pSerie", CodiSèrie)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNif", CodiNIF)
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pPaís", CodiPaïs)

      ' "D" selects by date, "N" by number. The unused range still gets placeholder values (Today
      ' or 0), so every parameter is set.
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pSeleccióDataNúmero", IIf(optData.Checked, "D", "N"))
      If optData.Checked Then

        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDataA", DateTimePickerA.Value)
        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDataZ", DateTimePickerZ.Value)

        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNúmeroA", 0)
        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNúmeroZ", 0)

      Else

        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDataA", Today)
        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDataZ", Today)

        ' CLng throws on non-numeric text. That jumps to the Catch block and no viewer is shown.
        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
        Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
      End If

      ' Each checked option sets pGrup. If none is checked, pGrup is never passed.
      If optGrupCompte.Checked Then Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pGrup", "C")
      If optGrupResum.Checked Then Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pGrup", "R")
      If optGrupSèrie.Checked Then Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pGrup", "S")
      If optGrupPaís.Checked Then Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pGrup", "P")
      If optGrupNO.Checked Then Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pGrup", "")

      pbDataImpressió = DateTimePicker1.Value
      Call modCrystalReports.PasParamCR(Llistat.mCryRpt, "pDataImpressió", pbDataImpressió)

      With Llistat.CrystalReportViewer1
        ' Without grouping the group tree panel is hidden.
        If optGrupNO.Checked Then
          .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        Else
          .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
        End If

        .ReportSource = Llistat.mCryRpt
        .Refresh()
      End With

      With Llistat
        ' The viewer's caption gets this form's caption appended.
        .Text = .Text & ":  " & Me.Text
        .Show()
      End With

      Me.Cursor = Cursors.Default

    Catch ex As Exception
      ' On failure the report and viewer are closed and disposed before the message is shown.
      Me.Cursor = Cursors.Default
      Llistat.mCryRpt.Close()
      Llistat.mCryRpt.Dispose()
      Llistat.Dispose()
      MsgBox(ex.Message)
    End Try

    ' The print date is kept even when the listing failed.
    pbDataImpressió = DateTimePicker1.Value
    Exit Sub
  End Sub

End Class
