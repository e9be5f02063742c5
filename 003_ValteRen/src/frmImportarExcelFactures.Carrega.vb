' Sets up and drives a form that takes invoice rows from an Excel sheet into a grid. On load it
' restores the saved window bounds and sets control captions from their Tags. It then restores the
' stored template and issued/received choice, enables the cost-centre, currency and VAT controls
' from the company options, and builds the sheet and journal combos and the grid. The picker
' buttons fill default account or cost-centre boxes and then call zComprovarComptesDefecte.
' DGV1_CellFormatting colours grid cells by finding "(n)" markers in each row's ERROR cell.
' mPlantilla and mEmesesRebudes hold the current template and type ("E" or "R") for the rest of
' the class.
Imports System.IO

Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Top and Left are bounded by 0 and three quarters of pbYmax/pbXmax, while Width and
            ' Height use the form's MinimumSize and the full pbXmax/pbYmax; the stored values are
            ' the ones Me_FormClosing writes through FormSettingsDesar.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' A control or form whose Tag is Nothing compares equal to "" in VB, so it keeps its
            ' designer text; otherwise Trad gets the Tag plus the current Text and its result
            ' becomes the caption.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text)

            Dim p As Object
            Dim q As Object
            Dim r As Object
            ' Goes at most three levels deep and only enters containers whose name starts with
            ' "grp" (case-insensitive), so a control inside a container with another prefix, or
            ' nested deeper than two groups, keeps its text; p, q and r are Object, so Tag, Text,
            ' Name and Controls are late-bound.
            For Each p In Me.Controls
                If p.tag <> "" Then p.text = Trad(p.tag, p.text)
                If LCase(Strings.Left(p.name, 3)) = "grp" Then
                    For Each q In p.Controls
                        If q.tag <> "" Then q.text = Trad(q.tag, q.text)
                        If LCase(Strings.Left(q.name, 3)) = "grp" Then
                            For Each r In q.Controls
                                If r.tag <> "" Then r.text = Trad(r.tag, r.text)
                            Next
                        End If
                    Next
                End If
            Next

            ' Kept hidden from the start; optRebudes_CheckedChanged hides it again whenever the
            ' type changes.
            btnGenerarAssentaments.Visible = False

            ' Falls back to "P1" when nothing is stored; an unrecognised stored value leaves every
            ' template option unchecked while mPlantilla still holds that value.
            mPlantilla = GetSetting(Application.ProductName, "ImportarExcelFactures", "Plantilla", "P1")
            Select Case mPlantilla
                Case "P1"
                    optP1.Checked = True
                Case "P2"
                    optP2.Checked = True
                Case "P3"
                    optP3.Checked = True
                Case "P4"
                    optP4.Checked = True
                Case Else
            End Select

            ' Only a stored "E" selects issued invoices; the empty default or any other value
            ' selects received, "R". Setting optRebudes.Checked here can raise
            ' optRebudes_CheckedChanged if the value actually changes, which also saves TipER and
            ' reconfigures before the rest of Load runs.
            If GetSetting(Application.ProductName, "ImportarExcelFactures", "TipER", "") = "E" Then
                optEmeses.Checked = True
                mEmesesRebudes = "E"
            Else
                optRebudes.Checked = True
                mEmesesRebudes = "R"
            End If

            ' The currency checkbox and its group follow the company's currency option: disabled
            ' and hidden when it is off.
            chkDivisa.Enabled = LaActual.OpcióDivisa
            grpDivisa.Visible = LaActual.OpcióDivisa

            ' zOmplirComboFulls is also called right after a new path is put into
            ' txtArxiuExcelCamí, so here it runs only after the stored settings have been read.
            zLlegirSettings()

            zOmplirComboFulls()

            ' Every cost-centre column box, default box and picker button follows OpcióCostos,
            ' including the budget, line-item and supplement fields.
            lblCCost.Enabled = LaActual.OpcióCostos
            lblCCostPerDefecte.Enabled = LaActual.OpcióCostos
            txtColCCost0.Enabled = LaActual.OpcióCostos
            txtDefCCost0.Enabled = LaActual.OpcióCostos
            btnTriaCCost0.Enabled = LaActual.OpcióCostos
            txtColCCost1.Enabled = LaActual.OpcióCostos
            txtDefCCost1.Enabled = LaActual.OpcióCostos
            btnTriaCCost1.Enabled = LaActual.OpcióCostos
            txtColCCost2.Enabled = LaActual.OpcióCostos
            txtDefCCost2.Enabled = LaActual.OpcióCostos
            btnTriaCCost2.Enabled = LaActual.OpcióCostos
            txtColPressupost.Enabled = LaActual.OpcióCostos
            txtColPartida.Enabled = LaActual.OpcióCostos
            txtColSuplertsCCost0.Enabled = LaActual.OpcióCostos
            txtDefSuplertsCCost0.Enabled = LaActual.OpcióCostos
            btnTriaSuplertsCCost0.Enabled = LaActual.OpcióCostos

            ' The group and each of its child controls are set separately, so every VAT control
            ' matches OpcióIva itself and not only through its container.
            grpIva.Enabled = LaActual.OpcióIva
            Dim ctl As Object
            For Each ctl In grpIva.Controls
                ctl.enabled = LaActual.OpcióIva
            Next

            LaActual.DiarisOmplirCombo(comboDiaris)

            ' Same order as in optRebudes_CheckedChanged: the issued/received configuration runs
            ' before zConfigurarDGV1.
            zConfigurar_Emeses_Rebudes()

            zConfigurarDGV1()

        Catch ex As Exception
            ' Any exception ends Load at the failing step, so later setup steps are skipped; the
            ' message starts with the form name and "_Load".
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the current bounds under the form name, which the FormSetting* calls in Me_Load
        ' read back next time.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub

    Private Sub optRebudes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRebudes.CheckedChanged
        ' Reads optEmeses rather than sender, so the result depends only on which option ends up
        ' checked after the change.
        If optEmeses.Checked Then
            mEmesesRebudes = "E"
        Else
            mEmesesRebudes = "R"
        End If
        ' Hidden again each time the type changes, then the type is saved under TipER, which
        ' Me_Load reads on the next opening.
        btnGenerarAssentaments.Visible = False
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "TipER", mEmesesRebudes)
        zConfigurar_Emeses_Rebudes()
        zConfigurarDGV1()
        ' Settings are read again last, after the type-dependent configuration and the grid layout
        ' have been rebuilt.
        zLlegirSettings()
    End Sub

    Private Sub btnTriaArxiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaArxiu.Click
        With OpenFileDialog1
            ' Starts from the path already in the box; when that file exists the dialog opens in
            ' its folder, otherwise in LaActual.CarpetaUbicació.
            .FileName = txtArxiuExcelCamí.Text
            .DefaultExt = "xls"
            If File.Exists(.FileName) Then
                .InitialDirectory = Path.GetDirectoryName(.FileName)
            Else
                .InitialDirectory = LaActual.CarpetaUbicació
            End If

            ' FilterIndex 1 selects the first pair, the .xls/.xlsx filter, with all files offered
            ' as the second choice.
            .Filter = "Excel Files(*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The sheet combo is rebuilt only on OK; cancelling keeps the previous path and
                ' sheet list.
                txtArxiuExcelCamí.Text = .FileName
                zOmplirComboFulls()
            End If
        End With
    End Sub

    Private Sub btnTriaCCost0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCCost0.Click
        Dim strCCost As String
        ' TriaCentre starts from the current default; an empty return is treated as no choice and
        ' the box keeps its text. zComprovarComptesDefecte runs either way.
        strCCost = TriaCentre(txtDefCCost0.Text)
        If strCCost <> "" Then
            txtDefCCost0.Text = strCCost
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaCCost1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCCost1.Click
        Dim strCCost As String
        strCCost = TriaCentre(txtDefCCost1.Text)
        If strCCost <> "" Then
            txtDefCCost1.Text = strCCost
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaCCost2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCCost2.Click
        Dim strCCost As String
        strCCost = TriaCentre(txtDefCCost2.Text)
        If strCCost <> "" Then
            txtDefCCost2.Text = strCCost
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaIvaCompte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaIvaCompte0.Click
        Dim strCompte As String
        ' An empty box starts the account picker at "477" for issued invoices and "472" for
        ' received ones. A non-empty box starts from its own text, and an empty pick leaves it
        ' unchanged.
        If txtDefIvaCompte0.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "477", "472")
        Else
            strCompte = txtDefIvaCompte0.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefIvaCompte0.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaIvaCompte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaIvaCompte1.Click
        Dim strCompte As String
        ' Same seeding as btnTriaIvaCompte0_Click: "477" when optEmeses is checked, "472"
        ' otherwise.
        If txtDefIvaCompte1.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "477", "472")
        Else
            strCompte = txtDefIvaCompte1.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefIvaCompte1.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaIvaCompte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaIvaCompte2.Click
        Dim strCompte As String
        ' Same seeding as the other VAT pickers, applied to the third VAT default box.
        If txtDefIvaCompte2.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "477", "472")
        Else
            strCompte = txtDefIvaCompte2.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefIvaCompte2.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaVenComCompte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaVenComCompte0.Click
        Dim strCompte As String
        ' An empty box starts the picker at "7" when issuing and "6" when receiving. For example,
        ' an empty box with optRebudes checked passes "6" to TriaCompte.
        If txtDefVenComCompte0.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "7", "6")
        Else
            strCompte = txtDefVenComCompte0.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefVenComCompte0.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaVenComCompte1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaVenComCompte1.Click
        Dim strCompte As String
        ' Same "7"/"6" seeding as btnTriaVenComCompte0_Click, for the second sales/purchase
        ' account.
        If txtDefVenComCompte1.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "7", "6")
        Else
            strCompte = txtDefVenComCompte1.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefVenComCompte1.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    Private Sub btnTriaVenComCompte2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaVenComCompte2.Click
        Dim strCompte As String
        ' Same seeding, for the third sales/purchase account box.
        If txtDefVenComCompte2.Text = "" Then
            strCompte = IIf(optEmeses.Checked, "7", "6")
        Else
            strCompte = txtDefVenComCompte2.Text
        End If
        strCompte = TriaCompte(strCompte)
        If strCompte <> "" Then
            txtDefVenComCompte2.Text = strCompte
        End If
        zComprovarComptesDefecte()
    End Sub

    ''' <summary>
    ''' Runs for every painted cell and colours it by searching the row's ERROR text. For most
    ''' columns the marker is the column's own index in brackets: with DataFra at index 3 and ERROR
    ''' "(3)(9)", the date cell turns red. An empty ERROR cell makes InStr return 0, so nothing
    ''' turns red.
    ''' </summary>
    Private Sub DGV1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try
            If DGV1.Columns(e.ColumnIndex).Name = "DataFra" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CliProCompte" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
                ' Tested after the red check, so a "(-1)" marker turns the account cell yellow
                ' even when its own index marker is also present.
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(-1)") <> 0 Then 'es proveix d'un compte diferent al OP
                    e.CellStyle.BackColor = Color.Yellow
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "TotalFra" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "DataVencim" Then
                ' Cells equal to pbDataBuida get matching foreground and background, so the
                ' placeholder date is drawn but cannot be seen.
                If e.Value = pbDataBuida Then
                    e.CellStyle.BackColor = Color.RosyBrown
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte0" Then
                ' LightCyan marks a value that differs from the one kept in the matching "XLS"
                ' column. The error check comes after it, so red wins: a changed cell whose index
                ' appears in ERROR shows red.
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("VenComCompte0XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte1" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("VenComCompte1XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte2" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("VenComCompte2XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            ' Same pattern for the supplements account: LightCyan when it differs from its XLS
            ' copy, red when its own column index appears in ERROR.
            If DGV1.Columns(e.ColumnIndex).Name = "SuplertsCompte0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("SuplertsCompte0XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & CStr(e.ColumnIndex) & ")") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            ' From here on the red marker is a fixed number, not e.ColumnIndex. CCost0 reacts to
            ' "(9)", CCost1 to "(12)" and CCost2 to "(15)", whatever the column's position in the
            ' grid.
            If DGV1.Columns(e.ColumnIndex).Name = "CCost0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost0XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(9)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CCost1" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost1XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(12)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CCost2" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost2XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(15)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            ' Uses the same "(15)" marker as CCost2, so one marker turns both cells red.
            If DGV1.Columns(e.ColumnIndex).Name = "SuplertsCCost0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("SuplertsCCost0XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(15)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            ' The three VAT account columns react to the fixed markers "(17)", "(21)" and "(25)".
            ' Their LightCyan test against the XLS copy runs first, so red takes priority.
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("IvaCompte0XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(17)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte1" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("IvaCompte1XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(21)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte2" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("IvaCompte2XLS").Value Then
                    e.CellStyle.BackColor = Color.LightCyan
                End If
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(25)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If

            ' IBAN turns red only for the fixed "(30)" marker in ERROR.
            If DGV1.Columns(e.ColumnIndex).Name = "IBAN" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(30)") <> 0 Then
                    e.CellStyle.BackColor = Color.Red
                End If
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "NúmFra" Then
                ' Any "As." text anywhere in ERROR turns the invoice number cell yellow; it is a
                ' plain substring match, not a bracketed index.
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "As.") <> 0 Then
                    e.CellStyle.BackColor = Color.Yellow
                End If
            End If

        Catch ex As Exception
            ' An exception stops colouring for that cell only and is shown as a message box with
            ' no context beyond its text.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Class
