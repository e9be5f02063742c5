' Drives an invoice-import form: it restores and saves window placement, translates captions,
' switches between modes "E" and "R", and colours a preview grid from per-row error markers. Load
' places the window, translates text and applies LaActual options. It then calls
' zConfigurar_Emeses_Rebudes, zConfigurarDGV1 and zLlegirSettings in that order. The mode toggle
' saves its choice and reruns the first two of those calls. Each XML-tag text box hands itself to
' zVerificarTagXml when it loses focus. The grid formatter looks for markers such as "(7)" in the
' row's ERROR cell, where the number is a column index, and paints the matching cell.
Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

#Region "Variables de la classe"
#End Region

    ''' <summary>
    ''' Picks an account through TriaCompte. When the box is empty, the starting value is "6" if
    ''' optEmeses is checked and "7" otherwise. Otherwise the typed text is used as the starting
    ''' value.
    ''' </summary>
    Private Sub btnSeleccionaRecEqCompte_Click(sender As Object, e As EventArgs) Handles btnSeleccionaRecEqCompte.Click
        Dim Cpt As String
        If txtSeleccionaRecEqCompte.Text = "" Then
            Cpt = IIf(optEmeses.Checked, "6", "7")
        Else
            Cpt = txtSeleccionaRecEqCompte.Text
        End If

        ' An empty result leaves the box as it was, so the previous text is kept rather than
        ' cleared.
        Cpt = TriaCompte(Cpt)
        If Cpt <> "" Then txtSeleccionaRecEqCompte.Text = Cpt
    End Sub

#Region "Funcions private de la classe"
    ''' <summary>
    ''' Colours one cell per call. A column's marker in the row's ERROR text is its index in
    ''' parentheses. For example, when TotalFra is column 5, an ERROR string containing "(5)" turns
    ''' that cell red. The parentheses keep "(1)" from matching inside "(11)". InStr returns the
    ''' match position, and any nonzero position counts as True.
    ''' </summary>
    Private Sub DGV1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGV1.CellFormatting
        Try
            If DGV1.Columns(e.ColumnIndex).Name = "DataFra" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "CliProCompte" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
                ' This check runs after the red one, so a "(-1)" marker makes the cell yellow even
                ' when its own column is also flagged.
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(-1)") Then e.CellStyle.BackColor = Color.Yellow
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "TotalFra" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "DataVencim" Then
                ' When the value equals pbDataBuida, the cell gets the same fore and back colour,
                ' which hides the text behind a RosyBrown block.
                If e.Value = pbDataBuida Then
                    e.CellStyle.BackColor = Color.RosyBrown
                    e.CellStyle.ForeColor = e.CellStyle.BackColor
                End If
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte0" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte1" Then
                ' LightCyan marks a value that differs from its companion ...XLS column. The red
                ' check comes next, so an error colour replaces the cyan.
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("VenComCompte1XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "VenComCompte2" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("VenComCompte2XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "SuplertsCompte0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("SuplertsCompte0XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(" & e.ColumnIndex & ")") Then e.CellStyle.BackColor = Color.Red
            End If

            ' From CCost0 onward, the red test looks for a fixed marker such as "(9)" rather than
            ' one built from e.ColumnIndex. These columns therefore turn red only when ERROR
            ' contains that exact text.
            If DGV1.Columns(e.ColumnIndex).Name = "CCost0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost0XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(9)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CCost1" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost1XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(12)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "CCost2" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("CCost2XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(15)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "SuplertsCCost0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("SuplertsCCost0XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                ' SuplertsCCost0 looks for "(15)", the same marker that CCost2 uses, so one marker
                ' colours both cells.
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(15)") Then e.CellStyle.BackColor = Color.Red
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte0" Then
                If e.Value <> DGV1.Rows(e.RowIndex).Cells("IvaCompte0XLS").Value Then e.CellStyle.BackColor = Color.LightCyan
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(17)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte1" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(21)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte2" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(25)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte3" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(29)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte4" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(33)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte5" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(37)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte6" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(41)") Then e.CellStyle.BackColor = Color.Red
            End If
            If DGV1.Columns(e.ColumnIndex).Name = "IvaCompte7" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(45)") Then e.CellStyle.BackColor = Color.Red
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "IBAN" Then
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "(50)") Then e.CellStyle.BackColor = Color.Red
            End If

            If DGV1.Columns(e.ColumnIndex).Name = "NúmFra" Then
                ' Here the trigger is the text "As." anywhere in ERROR, not a column marker, and
                ' it paints the invoice-number cell yellow.
                If InStr(DGV1.Rows(e.RowIndex).Cells("ERROR").Value, "As.") Then e.CellStyle.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the position and size under Me.Name. Me_Load reads them back with the same key.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub
    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Top and Left are restored with 10 and 0 as the other arguments and three quarters of
            ' the screen bound as the last one. For example, a pbYmax of 1000 is passed as 750.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Width and height pass the current size and the MinimumSize, with the full pbXmax or
            ' pbYmax as the last argument.
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' A control whose Tag is empty keeps its designer text. Controls here are late-bound
            ' Objects, so the .tag and .text calls are resolved at run time.
            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
            For Each Con In Me.Controls
                If Con.tag <> "" Then Con.text = Trad(Con.tag, Con.text, False)
                ' The loop descends only into containers whose names start with "grp", compared
                ' case-insensitively, and it stops at two nested levels. A control deeper down, or
                ' inside a container with another name, is not translated.
                If LCase(Microsoft.VisualBasic.Left(Con.name, 3)) = "grp" Then
                    For Each ConG In Con.Controls
                        If ConG.tag <> "" Then ConG.text = Trad(ConG.tag, ConG.text, False)
                        If LCase(Microsoft.VisualBasic.Left(ConG.name, 3)) = "grp" Then
                            For Each ConGG In ConG.Controls
                                If ConGG.tag <> "" Then ConGG.text = Trad(ConGG.tag, ConGG.text, False)
                            Next
                        End If
                    Next
                End If
            Next

            ' The generate button starts hidden, and optRebudes_CheckedChanged hides it again on
            ' every mode change.
            btnGenerarAssentaments.Visible = False

            ' This runs after the translation loop, so it replaces any tag-based text the label
            ' received there.
            lblDataVencim.Text = Trad("Data exp. factura{ES}Fecha exp. factura", "", False)
            optEmeses.Enabled = False

            ' Currency and VAT controls are enabled only when the matching LaActual option is on.
            ' Every control inside grpIva follows OpcióIva.
            chkDivisa.Enabled = LaActual.OpcióDivisa
            For Each Ctl In grpIva.Controls
                Ctl.enabled = LaActual.OpcióIva
            Next
            LaActual.DiarisOmplirCombo(comboDiaris)

            ' The mode is configured before the grid, and the stored settings are read last. The
            ' mode handler repeats the first two calls in the same order.
            zConfigurar_Emeses_Rebudes()
            zConfigurarDGV1()
            zLlegirSettings()

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged fires when optRebudes is checked and also when it is unchecked. The mode is
    ''' therefore read from optEmeses, giving "E" when it is checked and "R" otherwise.
    ''' </summary>
    Private Sub optRebudes_CheckedChanged(sender As Object, e As EventArgs) Handles optRebudes.CheckedChanged
        If optEmeses.Checked Then
            mEmesesRebudes = "E"
        Else
            mEmesesRebudes = "R"
        End If
        btnGenerarAssentaments.Visible = False

        ' The mode is persisted with the VB SaveSetting store under the section
        ' "ImportarExcelFactures" and the key "TipER".
        SaveSetting(Application.ProductName, "ImportarExcelFactures", "TipER", mEmesesRebudes)
        zConfigurar_Emeses_Rebudes()
        zConfigurarDGV1()
    End Sub
    Private Sub pictVeureDocument_Click(sender As Object, e As EventArgs) Handles pictVeureDocument.Click
        ' An empty path does nothing. A path to a missing file shows the translated message. Only
        ' an existing file is passed to ObrirAmbElSistema.
        If txtArxiuXmlCamí.Text <> "" Then
            If System.IO.File.Exists(txtArxiuXmlCamí.Text) Then
                Call ObrirAmbElSistema(txtArxiuXmlCamí.Text)
            Else
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each tag box below follows the same pattern, passing its own text box to zVerificarTagXml
    ''' when focus leaves it.
    ''' </summary>
    Private Sub txtTagNúmFra_LostFocus(sender As Object, e As EventArgs) Handles txtTagNúmFra.LostFocus
        zVerificarTagXml(txtTagNúmFra)
    End Sub
    Private Sub txtTagSèrie_LostFocus(sender As Object, e As EventArgs) Handles txtTagSèrie.LostFocus
        zVerificarTagXml(txtTagSèrie)
    End Sub
    Private Sub txtTagDataAss_LostFocus(sender As Object, e As EventArgs) Handles txtTagDataAss.LostFocus
        zVerificarTagXml(txtTagDataAss)
    End Sub
    Private Sub txtTagDataFra_LostFocus(sender As Object, e As EventArgs) Handles txtTagDataFra.LostFocus
        zVerificarTagXml(txtTagDataFra)
    End Sub
    Private Sub txtTagCliProNom_LostFocus(sender As Object, e As EventArgs) Handles txtTagCliProNom.LostFocus
        zVerificarTagXml(txtTagCliProNom)
    End Sub
    Private Sub txtTagCliProNif_LostFocus(sender As Object, e As EventArgs) Handles txtTagCliProNif.LostFocus
        zVerificarTagXml(txtTagCliProNif)

    End Sub
    Private Sub txtTagCliProNif_TextChanged(sender As Object, e As EventArgs) Handles txtTagCliProNif.TextChanged
        ' The fiscal-data group shows only while the NIF tag box holds text other than spaces. For
        ' example, "  " hides it.
        grpDadesFiscals.Visible = Trim(txtTagCliProNif.Text) <> ""
    End Sub
    Private Sub txtTagDescripció_LostFocus(sender As Object, e As EventArgs) Handles txtTagDescripció.LostFocus
        zVerificarTagXml(txtTagDescripció)
    End Sub
    Private Sub txtTagTotalFra_LostFocus(sender As Object, e As EventArgs) Handles txtTagTotalFra.LostFocus
        zVerificarTagXml(txtTagTotalFra)
    End Sub
    Private Sub txtTagDataVencim_LostFocus(sender As Object, e As EventArgs) Handles txtTagDataVencim.LostFocus
        zVerificarTagXml(txtTagDataVencim)
    End Sub
    Private Sub txtTagIBAN_LostFocus(sender As Object, e As EventArgs) Handles txtTagIBAN.LostFocus
        zVerificarTagXml(txtTagIBAN)
    End Sub
    Private Sub txtTagCarrer_LostFocus(sender As Object, e As EventArgs) Handles txtTagCarrer.LostFocus
        zVerificarTagXml(txtTagCarrer)
    End Sub
    Private Sub txtTagPoblació_LostFocus(sender As Object, e As EventArgs) Handles txtTagPoblació.LostFocus
        zVerificarTagXml(txtTagPoblació)
    End Sub
    Private Sub txtTagCodiPostal_LostFocus(sender As Object, e As EventArgs) Handles txtTagCodiPostal.LostFocus
        zVerificarTagXml(txtTagCodiPostal)
    End Sub
    Private Sub txtTagPaís_LostFocus(sender As Object, e As EventArgs) Handles txtTagPaís.LostFocus
        zVerificarTagXml(txtTagPaís)
    End Sub
    Private Sub txtTagVenComImport0_LostFocus(sender As Object, e As EventArgs) Handles txtTagVenComImport0.LostFocus
        zVerificarTagXml(txtTagVenComImport0)
    End Sub
    Private Sub txtTagVenComCompte2_LostFocus(sender As Object, e As EventArgs)

    End Sub
    Private Sub txtTaglIvaCompte_LostFocus(sender As Object, e As EventArgs)

    End Sub
    Private Sub txtTagIvaBase_LostFocus(sender As Object, e As EventArgs) Handles txtTagIvaBase.LostFocus
        zVerificarTagXml(txtTagIvaBase)
    End Sub
    ''' <summary>
    ''' Despite the 0 in its name, this handler is wired to txtTagIvaPerc and validates that box.
    ''' The quota handler below is wired the same way to txtTagIvaQuota.
    ''' </summary>
    Private Sub txtTagIvaPerc0_LostFocus(sender As Object, e As EventArgs) Handles txtTagIvaPerc.LostFocus
        zVerificarTagXml(txtTagIvaPerc)
    End Sub
    Private Sub txtTagIvaQuota0_LostFocus(sender As Object, e As EventArgs) Handles txtTagIvaQuota.LostFocus
        zVerificarTagXml(txtTagIvaQuota)
    End Sub
    Private Sub txtTagIvaClave_LostFocus(sender As Object, e As EventArgs) Handles txtTagIvaClave.LostFocus
        zVerificarTagXml(txtTagIvaClave)
    End Sub
    Private Sub txtTagIvaCompte2_LostFocus(sender As Object, e As EventArgs)

    End Sub
#End Region

End Class
