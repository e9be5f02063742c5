''' <summary>
''' Lists one grid row per ccIngrCap header, with its bank, its number of linked ccIngrDet rows and
''' its amount, and opens a detail form to edit or create a header. Load restores the saved size and
''' position and translates the texts, and the first Activated fills the grid. Each reload opens a
''' new read-only connection held in mConn, which FormClosing closes. After the modal detail form
''' closes, the grid is rebuilt and the cursor returns to the edited id, which is also how a newly
''' created header ends up selected and opened for editing.
''' </summary>
Public Class frmCCXecsIngressos

    ''' <summary>
    ''' Set to True in Load so that only the first Activated fills the grid; later activations, such
    ''' as returning from the modal detail form, skip it.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Replaced on every call to zCarregarDGV and left open until the next reload or until the form
    ''' closes.
    ''' </summary>
    Private mConn As OleDb.OleDbConnection

    Private mRemCapId As Long

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                ' Loading here rather than in Load lets the form appear before the query runs.
                zCarregarDGV()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_Activated" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            'General
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            'Part propia del formulari
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'General
            mPrimeraActivació = True

            ' Defaults to 10, and the saved corner is kept between 0 and three quarters of pbYmax
            ' or pbXmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            ' Size defaults to the designer size and is kept between the form's MinimumSize and
            ' pbXmax or pbYmax.
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Assajar la traducció de: nom del formulari, menús i controls
            Me.Text = Trad(Me.Tag, Me.Text)

            'Menús
            For Each tsmi As ToolStripMenuItem In Me.MenuStrip1.Items
                ' The Tag holds the translation key, and the walk reaches three levels: top items,
                ' their drop-down items, and those items' own sub-items.
                If Not IsNothing(tsmi.Tag) Then
                    tsmi.Text = Trad(tsmi.Tag, tsmi.Text)
                End If
                If tsmi.HasDropDownItems Then
                    For Each mi In tsmi.DropDownItems
                        If Not IsNothing(mi.Tag) Then
                            mi.Text = Trad(mi.Tag, mi.Text)
                        End If
                        ' Separators are recognised only by their name prefix, so a renamed
                        ' separator would reach the late-bound HasDropDownItems call.
                        If Not Strings.Left(mi.Name, 18) = "ToolStripSeparator" Then
                            If mi.HasDropDownItems Then
                                For Each smi As ToolStripMenuItem In mi.DropDownItems
                                    If Not IsNothing(smi.Tag) Then
                                        smi.Text = Trad(smi.Tag, smi.Text)
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next
            'Tooltips, si no tenen ja un text
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            ' Copies the menu texts after they are translated, so this must stay after the menu
            ' loop.
            tsbtnNou.ToolTipText = mnuEditarNou.Text


            'Assajar la traducció de controls TextBox, Label, Checkbox, ..
            For Each ctl In Me.Controls
                ' Only top-level controls are translated, plus the direct children of controls
                ' named grp* or ToolStrip1.
                If ctl.tag <> "" Then
                    ctl.text = Trad(ctl.tag, ctl.text, False)
                End If
                If LCase(Strings.Left(ctl.Name, 3)) = "grp" Or ctl.Name = "ToolStrip1" Then
                    For Each x In ctl.Controls
                        If x.tag <> "" Then
                            x.text = Trad(x.tag, x.text, False)
                        End If
                    Next
                End If
            Next

            'Accions finals
            mPrimeraActivació = True
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

#Region "Form específic"
    Private Sub zCarregarDGV(Optional ByVal xIngrCapId As Long = 0)
        Dim SQL As String

        ' GROUP BY IngrCapId gives one row per header, and the other header fields are wrapped in
        ' First() because Jet requires an aggregate for non-grouped columns. The LEFT JOINs keep
        ' headers without a bank or detail rows; for example, a header with 3 detail rows yields
        ' xQuantsXecs = 3, while one with none yields 0 and a Null sum.
        SQL = "SELECT ccIngrCap.IngrCapId, First(ccIngrCap.IngrCapData) AS xIngrCapData, First(ccIngrCap.IngrCapBanc) AS xIngrCapBanc, First(ccIngrCap.IngrCapImport) AS xIngrCapImport, Count(ccIngrDet.IngrDetId) AS xQuantsXecs, Sum(ccXecs.XecImport) AS xSumaImportXecs, First(ccBancs.BanNom) AS xBanNom, First(ccIngrCap.IngrCapAscIdCap) AS xAscIdCap " _
            & "FROM (ccIngrCap LEFT JOIN ccBancs ON ccIngrCap.IngrCapBanc = ccBancs.BanCodi) LEFT JOIN (ccIngrDet LEFT JOIN ccXecs ON ccIngrDet.IngrDetXec = ccXecs.XecId) ON ccIngrCap.IngrCapId = ccIngrDet.IngrDetIngrés " _
            & "GROUP BY ccIngrCap.IngrCapId"
        ' The previous connection is disposed before a new one replaces it.
        If Not IsNothing(mConn) Then mConn.Dispose()
        mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()
        Dim da As New OleDb.OleDbDataAdapter(SQL, mConn)
        ' The Fill runs outside the Try, so a query failure goes to the caller's handler instead
        ' of this one.
        Dim dt As New DataTable : da.Fill(dt)

        Try
            'Ordenació i filtres
            dt.DefaultView.Sort = "IngrCapId DESC"
            ' Binding the DataTable makes the BindingSource use dt.DefaultView, so the sort set
            ' above applies to the grid.
            BS_DGV.DataSource = dt
            BS_DGV.Filter = ""

            'BindingNavigator
            With Me.BN_DGV
                ' Rows cannot be added or deleted here; new headers are created only through xNou.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            'DataGridView
            Dim i As Integer
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Each column takes the next DisplayIndex, so the order of these statements is the
            ' on-screen column order.
            i = 0
            With dgv1.Columns("IngrCapId") : .DisplayIndex = i : .Visible = True : .Width = 62 : .HeaderText = "Núm." : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : End With : i += 1
            With dgv1.Columns("xIngrCapData") : .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = Trad(8, "Data") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With : i += 1
            With dgv1.Columns("xIngrCapBanc") : .DisplayIndex = i : .Visible = True : .Width = 40 : .HeaderText = Trad(81, "Banc") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With : i += 1
            With dgv1.Columns("xBanNom") : .DisplayIndex = i : .Visible = True : .Width = 240 : .HeaderText = "" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : End With : i += 1
            With dgv1.Columns("xQuantsXecs") : .DisplayIndex = i : .Visible = True : .Width = 25 : .HeaderText = "n." : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "0" : End With : i += 1
            With dgv1.Columns("xIngrCapImport") : .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(11, "Import") : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .DefaultCellStyle.Format = "#,0.00" : End With : i += 1

            ' Hidden but still read by dgv1_CellFormatting.
            dgv1.Columns("xAscIdCap").Visible = False 'temporal
            dgv1.Columns("xSumaImportXecs").Visible = False 'temporal


            dgv1.Visible = True

            'Finalment intent de posar el focus en el registre indicat
            If dt.Rows.Count > 0 Then
                ' Find returns the position in the sorted view, which matches the grid row index
                ' because both use the same view. For example, with ids 5, 4 and 3, Find(4) = 1;
                ' with the default 0, Find normally returns -1 and the cursor stays put.
                Dim p As Integer = dt.DefaultView.Find(xIngrCapId)
                If p >= 0 Then
                    dgv1.CurrentCell = dgv1(dgv1.Columns("IngrCapId").Index, Math.Max(0, p))
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " zCarregarDGV" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub


    Private Sub mnuEditarModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        ' Every cell of a row whose header has xAscIdCap = 0 gets a yellow background.
        If dgv1.Rows(e.RowIndex).Cells("xAscIdCap").Value = 0 Then
            e.CellStyle.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub

    Private Sub tsbtnEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub

    Private Sub xEditar()
        If IsNothing(dgv1.CurrentRow) Then Exit Sub

        ' The id is read before the dialog opens because the reload afterwards rebuilds every row.
        Dim vIngrCapId As Long = dgv1.CurrentRow.Cells("IngrCapId").Value
        Dim i As Long = vIngrCapId

        Dim f As New frmCCXecsIngressosFitxa
        f.mIngrCapId = vIngrCapId
        ' Modal call, so the reload below runs only after the detail form is closed.
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        f.Dispose()

        'Refrescar el DataGridView en tornar
        zCarregarDGV(i)

    End Sub

    Private Sub tsbtnNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnNou.Click
        xNou()
    End Sub

    Private Sub mnuEditarNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub

    Private Sub xNou()
        Try
            Dim xClass As New clsGwCCXecIngrCap
            ' A return of 0 is treated as failure, and nothing further happens.
            Dim vNouId As Long = xClass.CrearNouRegistre(LaActual)
            If vNouId <> 0 Then
                With xClass
                    'Carregar 
                    .Carregar(LaActual, vNouId)

                    'Desar
                    .Desar(LaActual)

                    'Refescar DGV
                    zCarregarDGV(vNouId)

                    'Editar
                    xEditar()

                End With
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " btnNou_Click" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

#End Region

End Class
