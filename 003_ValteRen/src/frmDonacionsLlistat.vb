''' <summary>
''' Lets the user pick filters and open one of two Crystal Reports donation listings for the
''' accounting set in LaActual. On load it restores the saved window geometry and presets the
''' filters. The number range runs from 1 to one below the next D182 number, and the dates span the
''' period. The NIF and clave combos each start with a translated "Tots" entry. Captions are
''' translated when pbIdiomaActual is not "CA". The list button loads the chosen .rpt, applies the
''' database logon to its tables, passes the selections as report parameters and shows a new viewer
''' form. Closing saves the geometry and unchecks this listing's menu entry.
''' </summary>
Public Class frmDonacionsLlistat

  Private Sub frmDonacionsLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' The geometry is saved under the form name, which is the key Load reads back on the next
    ' open.
    FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    pbfrmMenúGeneral.mnuLlistatsDonacions.Checked = False
  End Sub

  Private Sub frmDonacionsLlistat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim lX As Integer = 0
    Try
      Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
      Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
      Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
      Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
      txtNúmeroA.Text = 1
      Dim Dona As New clsGWDonació
      Dona.ClsComptabilitat = LaActual
      ' The upper number bound is one less than the D182Número this lookup leaves on the donation,
      ' so 57 gives a range of 1 to 56.
      Dona.BuscarNouD182Número()
      txtNúmeroZ.Text = Dona.D182Número - 1
      DateTimePickerA.Value = LaActual.DataInici
      DateTimePickerZ.Value = LaActual.DataFi
      ' Item 0 is the "Tots" entry. btnLlistar compares the selection with Items(0) and turns it
      ' into the literal "Tots" the report receives.
      comboNif.Items.Add(Trad(113, "Tots", False))
      Dim NIFS() As String = LaActual.DonacionsNifs()
      If Not IsNothing(NIFS) Then
        For lX = 0 To NIFS.Count - 1
          comboNif.Items.Add(NIFS(lX))
        Next
      End If
      comboNif.Text = comboNif.Items(0)
      comboClaves.Items.Add(Trad(113, "Tots", False))
      ' The claves table is read only while it is empty, so later opens reuse the rows already
      ' loaded.
      If GwMissatges.TaulaClavesDona182.Rows.Count = 0 Then GwMissatges.LlegirClavesDona182()
      For Each Row As Object In GwMissatges.TaulaClavesDona182.Rows
        comboClaves.Items.Add(Row("ClaveNom"))
      Next
      comboClaves.Text = comboClaves.Items(0)
      DateTimePickerImpr.Value = pbDataImpressió
      '=========================================
      'Idioma Carregar la resta de literals del Form.
      If pbIdiomaActual <> "CA" Then
        If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
        ' Only top-level controls are translated, plus the direct children of controls whose name
        ' starts with "groupbox" in any case. Each control's Tag holds its translation key, and an
        ' empty Tag leaves the text unchanged.
        For Each ctl As Object In Me.Controls
          If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
          If LCase(Strings.Left(ctl.name, 8)) = "groupbox" Then
            For Each ctlInside As Object In ctl.Controls
              If ctlInside.tag <> "" Then ctlInside.text = Trad(ctlInside.tag, ctlInside.text, False)
            Next
          End If
        Next ctl
      End If
      'Idioma===================================
    Catch ex As Exception
      MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
    Dim lForm As New frmCrViewer

    Dim lClaveFilter As String = ""
    Dim lNifSeleccionat As String = ""
    Dim PosSeparadorNIFnom As Integer
    Dim totableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
    Dim totableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
    Dim Logon As New CrystalDecisions.Shared.ConnectionInfo
    Me.Cursor = Cursors.WaitCursor
    Try
      ' These credentials are applied to every table of the loaded report in the loop below.
      With Logon
        .DatabaseName = LaActual.Camí
        .Password = LaActual.PasswordMDB
      End With
      ' Only the register listing takes pOrdre. If no ordering option is checked, vOrdre stays an
      ' empty string.
      If optLlistatRegistre.Checked Then
        lForm.mCryRpt.Load(Application.StartupPath & "\Dona182Llistat.rpt")
        Dim vOrdre As String = ""
        If optOrdClave.Checked Then vOrdre = "Clave"
        If optOrdData.Checked Then vOrdre = "Data"
        If optOrdNIF.Checked Then vOrdre = "NIF"
        If optOrdNom.Checked Then vOrdre = "Nom"
        If optOrdNúmero.Checked Then vOrdre = "Número"
        PasParamCR(lForm.mCryRpt, "pOrdre", vOrdre)
      End If
      If optResumPerceptors.Checked Then lForm.mCryRpt.Load(Application.StartupPath & "\Dona182Resum.rpt")
      For Each totable As Object In lForm.mCryRpt.Database.Tables
        totableLogonInfo = totable.LogOnInfo
        totableLogonInfo.ConnectionInfo = Logon
        totable.ApplyLogOnInfo(totableLogonInfo)
      Next
      pbDataImpressió = DateTimePickerImpr.Value
      If comboClaves.Text = comboClaves.Items(0) Then
        lClaveFilter = "Tots"
      Else
        ' Only the first character of the selected clave name is passed as pClave.
        lClaveFilter = Strings.Left(comboClaves.Text, 1)
      End If

      lNifSeleccionat = comboNif.Text
      If lNifSeleccionat = comboNif.Items(0) Then lNifSeleccionat = "Tots"
      ' InStr is 1-based: "12345678Z · Nom" gives 10, which yields "12345678Z".
      PosSeparadorNIFnom = InStr(lNifSeleccionat, " · ")
      ' With no separator the whole text is kept, which also covers "Tots".
      If PosSeparadorNIFnom <> 0 Then lNifSeleccionat = Strings.Left(lNifSeleccionat, PosSeparadorNIFnom - 1)

      PasParamCR(lForm.mCryRpt, "pClave", Trim(lClaveFilter))
      PasParamCR(lForm.mCryRpt, "pDataImpressió", pbDataImpressió)
      PasParamCR(lForm.mCryRpt, "pDataInicial", DateTimePickerA.Value)
      PasParamCR(lForm.mCryRpt, "pDataFinal", DateTimePickerZ.Value)
      PasParamCR(lForm.mCryRpt, "pDNI", lNifSeleccionat)
      PasParamCR(lForm.mCryRpt, "pEuros", LaActual.Euros)
      PasParamCR(lForm.mCryRpt, "pIdioma", LaActual.Idioma)
      PasParamCR(lForm.mCryRpt, "pNomEmpresa", LaActual.Nom)
      PasParamCR(lForm.mCryRpt, "pNúmeroInicial", txtNúmeroA.Text)
      PasParamCR(lForm.mCryRpt, "pNúmeroFinal", txtNúmeroZ.Text)
      With lForm.CrystalReportViewer1
        .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        .ReportSource = lForm.mCryRpt
        .Refresh()
      End With
      ' The viewer's title gets this form's title appended to it.
      lForm.Text &= ":  " & Me.Text
      lForm.Show()
      Me.Cursor = Cursors.Default
    Catch ex As Exception
      Me.Cursor = Cursors.Default
      ' On failure the report and the viewer form are closed and disposed, because the viewer was
      ' never shown.
      lForm.mCryRpt.Close()
      lForm.mCryRpt.Dispose()
      lForm.Dispose()
      MsgBox(ex.Message)
    End Try
    ' The print date goes into the shared pbDataImpressió even when listing failed, so the next
    ' open of this form shows it.
    pbDataImpressió = DateTimePickerImpr.Value
  End Sub

  ''' <summary>
  ''' This handler is wired only to optData. It shows the date fields for optData and the number
  ''' fields for optNúmero.
  ''' </summary>
  Private Sub optData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optData.CheckedChanged
    lblDataA.Visible = optData.Checked
    lblDataZ.Visible = optData.Checked
    DateTimePickerA.Visible = optData.Checked
    DateTimePickerZ.Visible = optData.Checked
    lblNúmeroA.Visible = optNúmero.Checked
    lblNúmeroZ.Visible = optNúmero.Checked
    txtNúmeroA.Visible = optNúmero.Checked
    txtNúmeroZ.Visible = optNúmero.Checked
  End Sub

  Private Sub optResumPerceptors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optResumPerceptors.CheckedChanged
    ' The ordering group is shown only for the register listing, the one report that receives
    ' pOrdre.
    grpOrdenar.Visible = optLlistatRegistre.Checked
  End Sub

End Class
