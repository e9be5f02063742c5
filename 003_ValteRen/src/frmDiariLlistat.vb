' Lets the user print the accounting journal through a Crystal Reports viewer, either for one
' journal and a range of entry numbers or as the consolidated general journal. The caller may
' preset mDiari, mNúmeroA and mNúmeroZ before the form loads. Load fills the journal list and
' restores saved options, and btnLlistar_Click builds the report and sends it its parameters. The
' mPrimeraActivació flag stops the combo's change handler from overwriting the preset range until
' the form has been activated once.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared

Public Class frmDiariLlistat

    '********************************************************************************************
    'Procediment:		frmDiariLlistat_Activated
    'Descripció:	    Comprova el Checked de l'element corresponent del Menú quan
    '                   s'activa el Formulari
    'Creació:           19.12.05
    '********************************************************************************************
    Private Sub frmDiariLlistat_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Clearing the flag on the first activation lets comboDiaris_SelectedIndexChanged reset
        ' the range only for later, user-made changes. The selection made during Load does not
        ' reset it.
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub

    '********************************************************************************************
    'Procediment:		frmDiariLlistat_Closing
    'Descripció:	    Procediment que es dispara al tancar la finestra
    'Creació:           19.12.05
    '********************************************************************************************
    Private Sub frmDiariLlistat_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unchecks the matching item in the main menu so the menu reflects that this listing is no
        ' longer open.
        pbfrmMenúGeneral.mnuLlistatsDiariAssentaments.Checked = False
    End Sub

    Public mDiari As String = ""
    Public mNúmeroA As Long = 0
    Public mNúmeroZ As Long = 0
    Public mClsComptabilitat As New clsGwComptabilitat
    ''' <summary>
    ''' Holds the translated caption of the extra consolidated entry. It stays empty when the combo
    ''' is disabled, and the handlers compare comboDiaris.Text against it to tell the consolidated
    ''' case apart.
    ''' </summary>
    Public mConsolidat As String = "" 'Es posa tindre per a poder detectar el Text del darrer element del ComboBox
    Private mPrimeraActivació As Boolean

    Private Sub frmDiariLlistat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim mControl As Object
        Try
            ' Set before comboDiaris.Text is assigned below, so the change handler that assignment
            ' may raise leaves txtNúmeroA and txtNúmeroZ as loaded here.
            mPrimeraActivació = True
            ' Captions are only translated when the language is not Catalan. Each control's Tag is
            ' passed to Trad with its current text, and children are only walked inside containers
            ' whose name starts with "groupbox".
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)
                For Each mControl In Me.Controls
                    If mControl.tag <> "" Then mControl.text = Trad(mControl.tag, mControl.text)
                    If LCase(Microsoft.VisualBasic.Left(mControl.name, 8)) = "groupbox" Then
                        For Each xcontrol In mControl.Controls
                            If xcontrol.tag <> "" Then xcontrol.text = Trad(xcontrol.tag, xcontrol.text)
                        Next
                    End If
                Next mControl
            End If

            ' The combo is filled first so the consolidated entry ends up as its last item, and so
            ' mDiari can then select an existing item.
            mClsComptabilitat.DiarisOmplirCombo(comboDiaris)
            If comboDiaris.Enabled Then
                mConsolidat = Trad("Diari general consolidat{ES}Diario general consolidado")
                comboDiaris.Items.Add(mConsolidat)
            End If

            ' A caller value of 0 means no preset: the start defaults to entry 1 and the end is
            ' left at 0.
            If mNúmeroA = 0 Then
                txtNúmeroA.Text = 1
            Else
                txtNúmeroA.Text = mNúmeroA
            End If
            If mNúmeroZ = 0 Then
                txtNúmeroZ.Text = 0
            Else
                txtNúmeroZ.Text = mNúmeroZ
            End If
            If mDiari <> "" Then
                comboDiaris.Text = mDiari
            End If

            If Not mClsComptabilitat.OpcióCostos Then
                lblCentresDeCost.Enabled = False
                chkCentresDeCost.Checked = False
                chkCentresDeCost.Enabled = False
            End If
            If Not mClsComptabilitat.OpcióDivisa Then
                lblDivises.Enabled = False
                chkDivises.Checked = False
                chkDivises.Enabled = False
            End If

            DateTimePicker1.Value = pbDataImpressió

            ' Settings are stored by SaveSetting as CInt of a Boolean, so "-1" or "0". Converting
            ' the string back gives True for "-1". The default of 0 leaves the box unchecked.
            chkPauta.Checked = GetSetting(Application.ProductName, "Settings", "PautaDetallDiari", 0)
            chkImprimirNotes.Checked = GetSetting(Application.ProductName, "Settings", "ImprimirNotesDiari", 0)

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnLlistar_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistar.Click

        Dim xFrmCrViewer As New frmCrViewer
        Dim xTableLogOnInfos As New TableLogOnInfos
        Dim xTableLogOnInfo As New TableLogOnInfo
        Dim xConnectionInfo As New ConnectionInfo
        Dim xTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim xTable As CrystalDecisions.CrystalReports.Engine.Table
        Dim xDiari As String = ""
        Dim xDiariDescripció As String = ""
        Dim xCarpeta As String = ""
        Dim xSumaInicialD, xSumaInicialH As Double
        Dim xConsulta As String
        Dim xAdaptador As OleDbDataAdapter
        Dim xTaula As DataTable
        Dim xConnexió As OleDbConnection
        Dim xRow As DataRow

        Me.Cursor = Cursors.WaitCursor

        Try

            'Guardem la preferència per als valors  per defecte
            SaveSetting(Application.ProductName, "Settings", "PautaDetallDiari", CInt(chkPauta.Checked))
            SaveSetting(Application.ProductName, "Settings", "ImprimirNotesDiari", CInt(chkImprimirNotes.Checked))

            If mClsComptabilitat.OpcióMultiDiari Then
                ' In multi-journal mode the first two characters of the item, trimmed, are the
                ' journal code and the text from position 6 on is its description. Otherwise both
                ' stay empty.
                xDiari = Trim(Microsoft.VisualBasic.Left(comboDiaris.SelectedItem, 2))
                xDiariDescripció = Trim(Mid(comboDiaris.SelectedItem, 6))
            End If

            If comboDiaris.Text = mConsolidat Then
                xFrmCrViewer.mCryRpt.Load(Application.StartupPath & "\DiariConsolidat.rpt")
            Else
                xFrmCrViewer.mCryRpt.Load(Application.StartupPath & "\Diari.rpt")
            End If

            ' Every table in the loaded report is pointed at the current accounting database path
            ' and its password.
            With xConnectionInfo
                .DatabaseName = mClsComptabilitat.Camí
                .Password = mClsComptabilitat.PasswordMDB
            End With
            xTables = xFrmCrViewer.mCryRpt.Database.Tables

            For Each xTable In xTables
                xTableLogOnInfo = xTable.LogOnInfo
                xTableLogOnInfo.ConnectionInfo = xConnectionInfo
                xTable.ApplyLogOnInfo(xTableLogOnInfo)
            Next

            xSumaInicialD = 0
            xSumaInicialH = 0
            ' Totals debit (AsdDH = 'D') and credit (any other value) amounts of all entries
            ' numbered below the start number. The report can then open with running sums. For
            ' example, a start of 1 sums nothing and both totals stay 0.
            If chkSumesAnteriors.Checked Then
                xConnexió = New OleDbConnection(mClsComptabilitat.CadenaConnexió)
                xConnexió.Open()
                xConsulta = "SELECT Sum(IIf([AsdDH]='D',[AsdImport],0)) AS SumaInicialD, " & _
                            " Sum(IIf([AsdDH]='D',0,[AsdImport])) AS SumaInicialH " & _
                            " FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                            " WHERE AscNúmero < " & CLng(txtNúmeroA.Text)
                ' Concatenating an empty string makes a null journal compare as an empty string.
                ' The "?" placeholder is filled by position, so the parameter name added below is
                ' not what binds it.
                If mClsComptabilitat.OpcióMultiDiari Then xConsulta = xConsulta & _
                                                                      " And AscDiari & '' = ?"
                xAdaptador = New OleDbDataAdapter(xConsulta, xConnexió)
                If mClsComptabilitat.OpcióMultiDiari Then xAdaptador.SelectCommand.Parameters.AddWithValue("@Diari", xDiari)
                xTaula = New DataTable
                xAdaptador.Fill(xTaula)
                ' A SUM over no rows returns DBNull, so each total keeps its 0 in that case.
                If xTaula.Rows.Count > 0 Then
                    xRow = xTaula.Rows(0)
                    If Not IsDBNull(xRow("SumaInicialD")) Then xSumaInicialD = xRow("SumaInicialD")
                    If Not IsDBNull(xRow("SumaInicialH")) Then xSumaInicialH = xRow("SumaInicialH")
                End If
                xTaula.Dispose()
                xAdaptador.Dispose()
                xConnexió.Close()
                xConnexió.Dispose()
            End If

            PasParamCR(xFrmCrViewer.mCryRpt, "pCostos", chkCentresDeCost.Checked)
            PasParamCR(xFrmCrViewer.mCryRpt, "pDivises", chkDivises.Checked)
            PasParamCR(xFrmCrViewer.mCryRpt, "pEuros", mClsComptabilitat.Euros)
            PasParamCR(xFrmCrViewer.mCryRpt, "pIdioma", mClsComptabilitat.Idioma)
            PasParamCR(xFrmCrViewer.mCryRpt, "pNomEmpresa", mClsComptabilitat.Nom)
            PasParamCR(xFrmCrViewer.mCryRpt, "pPrimeraPàgina", CLng(txtNum1aPag.Text))
            PasParamCR(xFrmCrViewer.mCryRpt, "pSumaInicialD", xSumaInicialD)
            PasParamCR(xFrmCrViewer.mCryRpt, "pSumaInicialH", xSumaInicialH)
            PasParamCR(xFrmCrViewer.mCryRpt, "pImprimirNotes", chkImprimirNotes.Checked)
            PasParamCR(xFrmCrViewer.mCryRpt, "pPauta", chkPauta.Checked)
            ' The consolidated report gets no journal or range parameters. This matches hiding the
            ' number boxes when that entry is selected.
            If comboDiaris.Text <> mConsolidat Then
                PasParamCR(xFrmCrViewer.mCryRpt, "pMultiDiari", mClsComptabilitat.OpcióMultiDiari)
                PasParamCR(xFrmCrViewer.mCryRpt, "pDiariId", xDiari)
                PasParamCR(xFrmCrViewer.mCryRpt, "pDiariDescripció", xDiariDescripció)
                PasParamCR(xFrmCrViewer.mCryRpt, "pNúmeroA", CLng(txtNúmeroA.Text))
                PasParamCR(xFrmCrViewer.mCryRpt, "pNúmeroZ", CLng(txtNúmeroZ.Text))
            End If
            ' The chosen print date is written back to the shared value, so the next listing form
            ' opens with it.
            pbDataImpressió = DateTimePicker1.Value
            PasParamCR(xFrmCrViewer.mCryRpt, "pDataImpressió", pbDataImpressió)
            xCarpeta = GetSetting(Application.ProductName, "Settings", "CarpetaÚnicaDocuments", "")
            PasParamCR(xFrmCrViewer.mCryRpt, "pCarpetaÚnicaDocuments", xCarpeta)
            PasParamCR(xFrmCrViewer.mCryRpt, "pComptabActualCamí", mClsComptabilitat.Camí)
            PasParamCR(xFrmCrViewer.mCryRpt, "pComptabActualCarpeta", mClsComptabilitat.CarpetaUbicació)
            PasParamCR(xFrmCrViewer.mCryRpt, "pReubicacióDocumentsCarpetaNova", "")
            PasParamCR(xFrmCrViewer.mCryRpt, "pReubicacióDocumentsCarpetaOriginal", "")


            With xFrmCrViewer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = xFrmCrViewer.mCryRpt
                .Refresh()
            End With
            xFrmCrViewer.Text = xFrmCrViewer.Text & ":  " & Me.Text
            xFrmCrViewer.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Releases the connection if the error happened after it was created. The report form
            ' is not shown on failure.
            If xConnexió IsNot Nothing Then xConnexió.Dispose()
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub comboDiaris_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboDiaris.SelectedIndexChanged
        Dim xCod As String

        ' After the first activation, a new journal selection resets the range from 1 to the value
        ' returned by AssentamentÚltim for the code in the first two characters of the combo text.
        If Not mPrimeraActivació Then
            txtNúmeroA.Text = 1
            xCod = Trim(Microsoft.VisualBasic.Left(comboDiaris.Text, 2))
            txtNúmeroZ.Text = mClsComptabilitat.AssentamentÚltim(xCod)(0)
        End If

        ' The range boxes are hidden for the consolidated entry because btnLlistar_Click sends no
        ' range for it.
        If comboDiaris.Text = mConsolidat Then
            txtNúmeroA.Visible = False
            txtNúmeroZ.Visible = False
        Else
            txtNúmeroA.Visible = True
            txtNúmeroZ.Visible = True
        End If

    End Sub

    Private Sub txtNúmeroA_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroA.LostFocus

        ' Normalises the text to a whole number when the box loses focus. For example "3.7" gives
        ' Val 3.7 and CLng 4, and "abc" gives 0.
        txtNúmeroA.Text = CLng(Val(txtNúmeroA.Text))

    End Sub

    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroZ.LostFocus

        txtNúmeroZ.Text = CLng(Val(txtNúmeroZ.Text))

    End Sub

    Private Sub txtNum1aPag_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNum1aPag.TextChanged

        ' Rewrites the text whenever it differs from its integer form, then moves the caret to the
        ' end. For example "12a" becomes "12" and an empty box becomes "0". The rewrite raises
        ' this handler again, but the second pass finds the text equal and stops.
        If txtNum1aPag.Text <> CStr(CInt(Val(txtNum1aPag.Text))) Then
            txtNum1aPag.Text = CInt(Val(txtNum1aPag.Text))
            txtNum1aPag.SelectionStart = txtNum1aPag.Text.Length
        End If

    End Sub
End Class
