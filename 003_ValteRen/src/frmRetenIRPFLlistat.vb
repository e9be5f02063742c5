' Collects filters for a withholding listing and opens it as a Crystal report in a viewer form.
' Load restores the saved window geometry, fills the number range, dates and combos from LaActual
' and GwMissatges, then translates captions. btnLlistar loads one of two .rpt files, points every
' report table at LaActual's database and passes the filters as parameters. The shared print date
' pbDataImpressió is written on each listing and read back on the next Load. FormClosing saves the
' geometry for the next Load.
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRetenIRPFLlistat

    Private Sub frmRetenIRPFLlistat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the geometry under the form name so the FormSetting calls in Load can restore it
        ' next time.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        pbfrmMenúGeneral.mnuLlistatsRetencionsIRPF.Checked = False
    End Sub


    Private Sub frmRetenIRPFLlistat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim vntNifs() As String
        Dim intBucle As Integer = 0
        Dim intMaxNifs As Integer

        Try

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

            txtNúmeroA.Text = 1
            Dim RetIrpf As New clsGWRetenIRPF
            RetIrpf.ClsComptabilitat = LaActual
            ' The upper bound is one less than the RetNúmero left by BuscarNouRetNúmero. For
            ' example, 57 gives 56, so the default range is 1 to 56.
            RetIrpf.BuscarNouRetNúmero(Nothing)
            txtNúmeroZ.Text = RetIrpf.RetNúmero - 1

            DateTimePickerA.Value = LaActual.DataInici
            DateTimePickerZ.Value = LaActual.DataFi

            comboNif.Items.Add(Trad(113, "Tots", False))
            vntNifs = LaActual.RetenIrpfNifs()
            ' A Nothing result gives -1, so the Do Until loop adds nothing and only the "Tots"
            ' entry stays. Three NIFs give 2, adding indices 0 to 2.
            intMaxNifs = If(vntNifs Is Nothing, -1, vntNifs.Count - 1)
            intBucle = 0
            Do Until intBucle > intMaxNifs
                comboNif.Items.Add(vntNifs(intBucle))
                intBucle += 1
            Loop
            ' Items(0) is the translated "Tots" entry. btnLlistar compares against Items(0) rather
            ' than a literal, so the UI language does not matter.
            comboNif.Text = comboNif.Items(0)

            comboClaves.Items.Add(Trad(113, "Tots", False))
            ' The table is read only while it is empty; after that the loaded rows are reused.
            If GwMissatges.TaulaClavesReten.Rows.Count = 0 Then
                GwMissatges.LlegirClavesReten()
            End If
            For Each VFila As Object In GwMissatges.TaulaClavesReten.Rows
                ' btnLlistar later sends only the first character of the chosen ClaveNom as the
                ' clave filter.
                comboClaves.Items.Add(VFila("ClaveNom"))
            Next VFila
            comboClaves.Text = comboClaves.Items(0)

            ' Restores the print date that btnLlistar stored in the shared pbDataImpressió.
            DateTimePickerImpr.Value = pbDataImpressió


            'Traduir el formulari.
            If Not pbIdiomaActual = "CA" Then
                ' The Tag holds the text id. Only direct children are translated, plus one level
                ' inside controls whose name starts with "groupbox" in any case.
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each objeto As Object In Me.Controls
                    If objeto.tag <> "" Then
                        objeto.text = Trad(objeto.tag, objeto.text, False)
                    End If
                    If LCase(Microsoft.VisualBasic.Left(objeto.name, 8)) = "groupbox" Then
                        For Each tabpage As Object In objeto.Controls
                            If tabpage.tag <> "" Then
                                tabpage.text = Trad(tabpage.tag, tabpage.text, False)
                            End If
                        Next
                    End If
                Next
            End If

        Catch ex As System.Exception
            ' On any error the message is shown and the form stays open with whatever was filled
            ' before it.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click

        'Connexió amb el report.
        Dim CrViewer As New frmCrViewer
        Dim TableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim TableLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim ConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim Tables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim Clave As String = ""
        Dim DataInici As Date
        Dim DataFi As Date
        Dim NúmeroInicial As Long
        Dim NúmeroFinal As Long
        Dim Nif As String = ""
        Dim pos As Integer

        Me.Cursor = Cursors.WaitCursor

        Try

            With ConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            ' pOrdre goes only to the register listing. It is an empty string if none of the sort
            ' options is checked.
            If optLlistatRegistre.Checked Then
                CrViewer.mCryRpt.Load(Application.StartupPath & "\RetenLlistat.rpt")
                Dim strOrdre As String = ""
                If optOrdClave.Checked Then strOrdre = "Clave"
                If optOrdData.Checked Then strOrdre = "Data"
                If optOrdNIF.Checked Then strOrdre = "NIF"
                If optOrdNom.Checked Then strOrdre = "Nom"
                If optOrdNúmero.Checked Then strOrdre = "Número"
                PasParamCR(CrViewer.mCryRpt, "pOrdre", strOrdre)
            End If
            If optResumPerceptors.Checked Then
                CrViewer.mCryRpt.Load(Application.StartupPath & "\RetenResum.rpt")
            End If

            ' This must follow Load, because the tables come from the report just loaded. Each one
            ' gets the same connection to LaActual.Camí.
            Tables = CrViewer.mCryRpt.Database.Tables()

            For Each table As Object In Tables
                TableLogOnInfo = table.LogOnInfo
                TableLogOnInfo.ConnectionInfo = ConnectionInfo
                table.ApplyLogOnInfo(TableLogOnInfo)
            Next table

            pbDataImpressió = DateTimePickerImpr.Value

            ' "All" is sent as the literal "Tots" whatever the UI language. Otherwise "A
            ' Something" gives "A".
            If comboClaves.Text = comboClaves.Items(0) Then
                Clave = "Tots"
            Else
                Clave = Microsoft.VisualBasic.Left(comboClaves.Text, 1)
            End If

            Nif = comboNif.Text
            If Nif = comboNif.Items(0) Then Nif = "Tots"

            pos = InStr(Nif, " · ")
            ' InStr is 1-based and 0 means not found, so "X123 · Name" gives "X123".
            If pos Then Nif = Microsoft.VisualBasic.Left(Nif, pos - 1)

            PasParamCR(CrViewer.mCryRpt, "pClave", Trim(Clave))
            PasParamCR(CrViewer.mCryRpt, "pDataImpressió", pbDataImpressió)
            PasParamCR(CrViewer.mCryRpt, "pDataInicial", DateTimePickerA.Value)
            PasParamCR(CrViewer.mCryRpt, "pDataFinal", DateTimePickerZ.Value)
            PasParamCR(CrViewer.mCryRpt, "pDNI", Nif)
            PasParamCR(CrViewer.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(CrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(CrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The number bounds are passed as the raw text of the boxes.
            PasParamCR(CrViewer.mCryRpt, "pNúmeroInicial", txtNúmeroA.Text)
            PasParamCR(CrViewer.mCryRpt, "pNúmeroFinal", txtNúmeroZ.Text)

            With CrViewer.CrystalReportViewer1
                ' Hides the viewer's side panel before the report is bound and refreshed.
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = CrViewer.mCryRpt
                .Refresh()
            End With
            ' Appends this form's title, giving for example "Viewer:  Listing".
            CrViewer.Text = CrViewer.Text & ":  " & Me.Text
            CrViewer.Show()

            Me.Cursor = Cursors.Default


        Catch ex As System.Exception
            ' The cursor is reset here as well, because the reset after Show is skipped when an
            ' exception occurs.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)
        End Try

        ' Stores the print date even when the report failed, so the next Load shows it.
        pbDataImpressió = DateTimePickerImpr.Value

    End Sub


    ''' <summary>
    ''' Runs whenever optData is checked or unchecked. It sets both the date fields and the number
    ''' fields from the current states of optData and optNúmero.
    ''' </summary>
    Private Sub optData_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optData.CheckedChanged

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

        ' The sort options are shown only while the register listing is selected, and only the
        ' register listing receives pOrdre.
        grpOrdenar.Visible = optLlistatRegistre.Checked

    End Sub
End Class
