Imports System.Data.OleDb

''' <summary>
''' Des d'una línia d'assentament de tipus "P" (haver d'un compte de clients), marca com a cobrats ("CB", amb la data de
''' l'assentament) els venciments pendents del compte que es triïn, i deixa la línia amb el tipus "P".
''' </summary>
Public Class frmVencimCobrCobr

    ''' <summary>
    ''' Load reads the entry-line fields and btnAcceptar reads the header date, so mClsAssentCap and
    ''' mClsAssentDet must both be set before the form is shown. mClientNom is only shown in
    ''' lblCompte.
    ''' </summary>
    Public mClsAssentCap As clsGwAssentCap
    Public mClsAssentDet As clsGwAssentDet
    Public mClientNom As String

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The saved position and size are restored here by form name. Me_FormClosing saves
            ' them again.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' ctr is late-bound, and Me.Controls holds only direct children, so controls nested in
            ' containers are not translated. A Tag of Nothing compares equal to "" and keeps the
            ' designer text.
            For Each ctr In Me.Controls
                If ctr.tag <> "" Then ctr.text = Trad(ctr.tag, ctr.text, False)
            Next
            lblCompte.Text = mClsAssentDet.AsdCompte & "   " & mClientNom
            lblImportAssent.Text = Format(mClsAssentDet.AsdImport, "#,0.00")
            zOmplirGrid()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirGrid()
        ' Only pending maturities of the line's account are listed: those whose VenCobSituació is
        ' null or empty. They are sorted by date, then by id.
        Dim xConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        xConn.Open()
        Dim xAdapt As New OleDbDataAdapter("Select VenCobId, VenCobVenciment, VenCobControl, VenCobImport, VenCobObservacions From VencimCobr" &
                                           " Where VenCobClient = ? And (VenCobSituació Is Null Or VenCobSituació = '') Order by VenCobVenciment, VenCobId", xConn)
        ' OleDb binds parameters by position, so the name @Compte is not used for matching. & ""
        ' turns a Nothing account into "".
        xAdapt.SelectCommand.Parameters.AddWithValue("@Compte", mClsAssentDet.AsdCompte & "")
        Dim xTaula As New DataTable
        xAdapt.Fill(xTaula)
        xConn.Close()
        dgv1.DataSource = xTaula
        ' VenCobId is hidden but stays in the table, because btnAcceptar reads it to load each
        ' selected record.
        dgv1.Columns("VenCobId").Visible = False
        With dgv1.Columns("VenCobVenciment") : .HeaderText = Trad(80, "Venciment", False) : .Width = 80 : End With
        With dgv1.Columns("VenCobControl") : .HeaderText = Trad(120, "Factura", False) : .Width = 150 : End With
        With dgv1.Columns("VenCobImport") : .HeaderText = Trad(11, "Import", False) : .Width = 90 : .DefaultCellStyle.Format = "#,0.00" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With
        With dgv1.Columns("VenCobObservacions") : .HeaderText = Trad(82, "Observacions", False) : .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill : End With
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Es proposen els venciments de la mateixa factura que la línia.
        dgv1.ClearSelection()
        ' ClearSelection runs first, so only rows matching the line's invoice end up selected. If
        ' AsdControl is empty, no row is preselected.
        For Each xFila As DataGridViewRow In dgv1.Rows
            If mClsAssentDet.AsdControl <> "" And xFila.Cells("VenCobControl").Value & "" = mClsAssentDet.AsdControl Then xFila.Selected = True
        Next
        ' Selecting each row also raises SelectionChanged and retotals. This call covers the case
        ' where no row was selected.
        zTotalitzar()
    End Sub

    ''' <summary>
    ''' Null amounts count as 0. The sum is rounded to cents so float noise does not upset the
    ''' comparison in btnAcceptar. For example, 0.1 + 0.2 gives 0.30000000000000004, which rounds to
    ''' 0.3. With rows of 100 and 50 selected, the label reads "2  /  150.00" in a culture that uses
    ''' a point as the decimal separator.
    ''' </summary>
    Private Function zTotalitzar() As Double
        Dim xSuma As Double = 0
        For Each xFila As DataGridViewRow In dgv1.SelectedRows
            xSuma += NullToZero(xFila.Cells("VenCobImport").Value)
        Next
        xSuma = Math.Round(xSuma, 2)
        lblSeleccionat.Text = dgv1.SelectedRows.Count & "  /  " & Format(xSuma, "#,0.00")
        Return xSuma
    End Function

    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged
        zTotalitzar()
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim xCls As New clsGwVencimCobr
        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad("Has de seleccionar algun venciment{ES}Tienes que seleccionar algún vencimiento", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim xSuma As Double = zTotalitzar()
            ' A mismatch of one cent or more triggers the warning. For example, 150.00 selected
            ' against a line of 149.99 gives 0.01. Answering Yes cancels; No goes ahead with
            ' unequal amounts.
            If Math.Round(xSuma - mClsAssentDet.AsdImport, 2) <> 0 Then
                Dim xAvis As String = Trad("ATENCIÓ, La suma dels venciments és diferent de l'import de l'assentament!{ES}ATENCIÓN, La suma de los vencimientos es diferente del importe del assiento!", "", False) & fCR(2) &
                    Format(xSuma, "#,0.00") & " " & LaActual.SímbolMoneda & "   /   " & Format(mClsAssentDet.AsdImport, "#,0.00") & " " & LaActual.SímbolMoneda & fCR(2) & pbVoleuCancelar
                If MsgBox(xAvis, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Sub
            End If
            ' One object is reused and reloaded by id for each selected row. Each row is marked
            ' CB, dated with the entry's date, and saved.
            For Each xFila As DataGridViewRow In dgv1.SelectedRows
                xCls.Carregar(LaActual, xFila.Cells("VenCobId").Value)
                xCls.VenCobSituació = "CB"
                xCls.VenCobDataSituació = mClsAssentCap.AscData
                ' If one save fails, the loop stops. Rows saved before it stay CB, the entry line
                ' is not saved, and the form stays open.
                If Not xCls.Desar(LaActual) Then Exit Sub
            Next
            ' The entry line is saved only after every selected maturity was saved.
            mClsAssentDet.AsdTipus = "P"
            mClsAssentDet.Desar(Nothing)
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
