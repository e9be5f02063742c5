' Shows every row of the LogIVA table in the read-only grid dgv1, through the binding source
' BS_DGV, with each entry's old values beside its new ones. Load restores the saved position and
' size, translates the caption and labels, then calls zOmplirGrid. zOmplirGrid loads the table,
' replaces the stored code letters with display text and then calls zConfiguraGrid to set column
' widths, headers and order. dgv1_CellFormatting colours cells by that display text, so it depends
' on the replacement having run. Closing saves the geometry and unchecks the matching menu item,
' and Escape closes the form.
Imports System.Data.OleDb
Public Class frmIVALog

    ''' <summary>
    ''' Holds the query text that zOmplirGrid builds on each fill.
    ''' </summary>
    Private mSelect As String
    ''' <summary>
    ''' The adapter and table stay in fields after the connection is closed, and the table remains
    ''' the grid's data through BS_DGV.
    ''' </summary>
    Private mGridAdapt As OleDbDataAdapter
    Private mGridTable As DataTable

    Private Sub frmIVALog_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            Me.KeyPreview = True
            ' Geometry is read under the form's Name, the same key that FormSettingsDesar writes
            ' back in FormClosing.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Only top-level controls and the direct children of controls whose name starts with
            ' "grp", in any case, are translated. Controls with an empty Tag keep their designer
            ' text, and controls nested deeper are not reached.
            For Each ctl In Me.Controls
                'TRADUCIR etiquetes
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)

                If LCase(Strings.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl2 In ctl.Controls
                        'TRADUCIR etiquetes
                        If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                    Next
                End If
            Next


            ' The grid is filled after the labels are translated, so the column headers set in
            ' zConfiguraGrid are not overwritten by this loop.
            zOmplirGrid()


        Catch ex As Exception
            ' Any failure during load is reported with the form name and method name, and the form
            ' still opens.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs for every cell as it is painted. The row-wide colours are set first, and the OrangeRed
    ''' for the operation column is set last, so it overrides them on that one cell.
    ''' </summary>
    Private Sub dgv1_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        Try

            ' Appending "" turns a null cell into an empty string, so a row without a LogRepSup
            ' value simply keeps its default colour. "IVARep" is the text that zOmplirGrid writes
            ' in place of the code "R".
            If (dgv1.Rows(e.RowIndex).Cells("LogRepSup").Value & "") = "IVARep" Then
                e.CellStyle.BackColor = Color.LightGreen
            End If


            ' Matches any text beginning with "IVAS", which is the text zOmplirGrid expects to
            ' write in place of the code "S".
            If Strings.Left(dgv1.Rows(e.RowIndex).Cells("LogRepSup").Value, 4) & "" = "IVAS" Then
                e.CellStyle.BackColor = Color.LightSteelBlue
            End If

            Select Case dgv1.Columns(e.ColumnIndex).Name

                Case "LogTipusEntrada"
                    ' By now the code "E" has been replaced with translated text, so only its
                    ' first letter is tested. For example, a deletion row is coloured OrangeRed as
                    ' long as the translation starts with "E".
                    If Strings.Left(e.Value, 1) = "E" Then
                        e.CellStyle.BackColor = Color.OrangeRed
                    End If

            End Select


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirGrid()
        Dim cnnAux As New OleDbConnection
        Try

            'el select
            mSelect = "SELECT * FROM LogIVA "

            'obrim taula
            cnnAux = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            cnnAux.Open()

            mGridAdapt = New OleDbDataAdapter(mSelect, cnnAux)
            mGridTable = New DataTable
            ' Loads every row of LogIVA with no filter or limit.
            mGridAdapt.Fill(mGridTable)
            ' BS_DGV binds to the table's default view, so the grid shows rows in ascending LogId
            ' order.
            mGridTable.DefaultView.Sort = "LogId"

            BS_DGV.DataSource = mGridTable
            dgv1.DataSource = BS_DGV
            ' Clears any filter left on the shared binding source so that all rows show.
            BS_DGV.Filter = ""

            'Traducir
            For Each rw As DataGridViewRow In dgv1.Rows
                If rw.Cells("LogTipusEntrada").Value = "M" Then rw.Cells("LogTipusEntrada").Value = Trad("Modificació{ES}Modificación", "", False)
                If rw.Cells("LogTipusEntrada").Value = "E" Then rw.Cells("LogTipusEntrada").Value = Trad("Eliminació{ES}Eliminación", "", False)
                If rw.Cells("LogRepSup").Value = "R" Then rw.Cells("LogRepSup").Value = "IVARep"
                If rw.Cells("LogRepSup").Value = "S" Then rw.Cells("LogRepSup").Value = Trad("IVASup{ES}IVASop", "", False)
            Next


            ' The connection is closed before the grid is configured, because the data is already
            ' in mGridTable.
            cnnAux.Close()
            cnnAux.Dispose()

            zConfiguraGrid()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Also disposes the connection when Open, Fill or the rewrite loop throws.
            cnnAux.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the order of the 20 named columns through the running counter n, from 0 for LogId to 19
    ''' for LogBloquejatNew. If any named column is missing from the query result, the access
    ''' throws, and the columns after it are left unconfigured.
    ''' </summary>
    Private Sub zConfiguraGrid()

        Dim n As Integer

        Try

            With dgv1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .RowHeadersWidth = 25
                .EnableHeadersVisualStyles = False
                .ColumnHeadersVisible = True
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            n = 0
            With dgv1.Columns("LogId")
                .Width = 50
                .HeaderText = "Id"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogIvId")
                .Width = 50
                .HeaderText = "IdIVA"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogAsdIdDet")
                .Width = 50
                .HeaderText = "IdAsDet"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogTipusEntrada")
                .Width = 100
                .HeaderText = Trad("Operació{ES}Operación", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogData")
                .Width = 100
                .HeaderText = Trad("Data{ES}Fecha", "", False)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogRepSup")
                .Width = 90
                .HeaderText = "IVASup/IVARep"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            'old
            n += 1
            With dgv1.Columns("LogNomCliProvOld")
                .Width = 175
                ' Old-value headers share their translation keys with the matching new-value
                ' headers and add the suffix " Ant.".
                .HeaderText = Trad(29, "Nom", True) & " Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogNifOld")
                .Width = 80
                .HeaderText = Trad(121, "Nif", True) & " Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogSerieFacturaOld")
                .Width = 40
                .HeaderText = Trad(120.003, "sèrie", True) & " Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogDocumentOld")
                .Width = 70
                .HeaderText = Trad(120, "Factura", True) & " Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogBaseOld")
                .Width = 80
                .HeaderText = Trad(122, "base imposable", True) & " Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Shows thousands grouping with two decimals, so 1234.5 shows as 1,234.50, using
                ' the current culture's separators.
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogPercentOld")
                .Width = 35
                .HeaderText = "% Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogBloquejatOld")
                .Width = 35
                .HeaderText = "Bloq. Ant."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' A numeric format only changes values that are numbers, so non-numeric content is
                ' shown as stored.
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = n
            End With

            'new
            n += 1
            With dgv1.Columns("LogNomCliProvNew")
                .Width = 175
                .HeaderText = Trad(29, "Nom", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogNifNew")
                .Width = 80
                .HeaderText = Trad(121, "Nif", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogSerieFacturaNew")
                .Width = 40
                .HeaderText = Trad(120.003, "sèrie", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogDocumentNew")
                .Width = 70
                .HeaderText = Trad(120, "Factura", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogBaseNew")
                .Width = 80
                .HeaderText = Trad(122, "base imposable", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogPercentNew")
                .Width = 35
                .HeaderText = "%"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = n
            End With

            n += 1
            With dgv1.Columns("LogBloquejatNew")
                .Width = 35
                .HeaderText = "Bloq."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "0.00"
                .DisplayIndex = n
            End With
            ' After this step n is 20, one past the last configured display position.
            n += 1

            ' Moving the named columns to positions 0 to 19 pushes every other column of SELECT *
            ' to position 20 or later, so only the configured columns stay visible.
            For Each col As DataGridViewColumn In dgv1.Columns
                If col.DisplayIndex >= n Then col.Visible = False
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub mnuSortir_Click(sender As System.Object, e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Unchecks the general menu's LogIVA item so that it reflects the form being closed, then
    ''' stores the current geometry for the next load.
    ''' </summary>
    Private Sub frmIVALog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            'MARCA BOTÓ GENERAL, EN funció frmMenú_Mostra
            pbfrmMenúGeneral.mnuLogIVA.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' This receives Escape even when the grid has focus, because Load sets KeyPreview. Escape
    ''' reuses the menu handler, so both ways of leaving follow the same close path.
    ''' </summary>
    Private Sub frmIVALog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                mnuSortir_Click(sender, e)
        End Select
    End Sub
End Class
