''' <summary>
''' Lets the user pick one supplier's pending payable bills and hands back their ids. Load restores
''' the saved window geometry, translates captions, and fills comboProveïdors with one fixed-width
''' line per supplier that has bills whose situation is not 'PG'. Changing the combo calls
''' zOmplirDGV, which parses the supplier code out of that line and binds the supplier's pending
''' bills to dgv1. Accept copies the VenPagId of each selected row into the shared pbTriats list and
''' closes. Cancel empties that list, so the caller gets no selection.
''' </summary>
Public Class frmCCTriaEfecteAPagar
    ''' <summary>
    ''' True from Load until the first Activated event; while it is set, combo text changes do not
    ''' query the grid.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    Private Sub frmCCTriaEfecteAPagar_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The first activation clears the flag, so only text changes after the form is shown
        ' refill the grid.
        If mPrimeraActivació Then
            mPrimeraActivació = False

        End If
    End Sub

    Private Sub frmCCTriaEfecteAPagar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the current geometry under the form's name; Load reads it back through the
        ' FormSetting functions.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub
    ''' <summary>
    ''' Sets the flag before setting the combo's text, so the TextChanged raised below does not load
    ''' the grid while the form is still loading.
    ''' </summary>
    Private Sub frmCCTriaEfecteAPagar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oRow1 As DataRow
        Dim odaNet As OleDb.OleDbDataAdapter
        Dim odtPartidaNova As DataTable
        Dim odcPK(0) As DataColumn
        Dim CadenaSQL As String

        mPrimeraActivació = True

        Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
        Me.Width = FormSettingWidth(Me.Name, 800, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
        Me.Height = FormSettingHeight(Me.Name, 400, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

        ' Captions and messages carry both language variants, separated by {ES}, and Trad picks
        ' one.
        Me.Text = Trad(Me.Tag, "", False)

        ' Only controls with a non-empty Tag are translated; the others keep their designer text.
        For Each ctr As Object In Me.Controls
            If ctr.tag <> "" Then
                ctr.text = Trad(ctr.tag, ctr.text, False)
            End If
        Next

        'Carreguem la DropDownComboBox de Proveïdor
        CadenaSQL = "SELECT First(ComDescripció) AS xComDescripció, VenPagProveidor, Count(VenPagId) AS xQuants" & _
        " FROM VencimPaga INNER JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi" & _
        " Where UCase(VencimPaga.VenPagSituació & '') <> 'PG'" & _
        " GROUP BY VencimPaga.VenPagProveidor" & _
        " ORDER BY First(Comptes.ComDescripció)"
        ' The query groups pending bills by supplier and counts them. Concatenating '' turns a
        ' Null situation into an empty string, so bills with no situation also count as pending.
        ' If no supplier qualifies, the combo keeps its current items.
        Using oConn As OleDb.OleDbConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        oConn.Open()
        odaNet = New OleDb.OleDbDataAdapter(CadenaSQL, oConn)
        odtPartidaNova = New DataTable
        odaNet.Fill(odtPartidaNova)

        If odtPartidaNova.Rows.Count > 0 Then
            With comboProveïdors
                .Items.Clear()

                ' The placeholder is item 0, and its leading dots make zOmplirDGV ignore it.
                .Items.Add(Trad("....Escolliu un proveïdor....{ES}....Escoja un proveedor....", "", False))

                For Each oRow1 In odtPartidaNova.Rows
                    ' The line layout is fixed: the description is padded or cut to 25 characters,
                    ' then a space, then the code padded to 9. For example, "Ferros" with code
                    ' 400123 and 3 bills gives "Ferros" plus 19 spaces, " 400123   " and " (3)".
                    ' zOmplirDGV depends on this layout.
                    .Items.Add(Strings.Left(oRow1.Item("xComDescripció") & Space(25), 25) & " " & Strings.Left(oRow1.Item("VenPagProveidor") & Space(9), 9) & " (" & oRow1.Item("xQuants") & ")")
                Next
                ' This raises TextChanged, but the first-activation flag is still True, so the
                ' grid stays empty.
                .Text = .Items(0)
            End With
            odtPartidaNova.Dispose()
            odaNet.Dispose()
            oConn.Close()
            oConn.Dispose()
        End If
        End Using

    End Sub

    Private Sub comboProveïdors_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboProveïdors.TextChanged
        If Not mPrimeraActivació Then
            zOmplirDGV()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgv1 for the supplier in the combo text and configures its columns by position.
    ''' </summary>
    Private Sub zOmplirDGV()
        Dim CadenaSQL, Proveïdor As String
        Dim odaNet As OleDb.OleDbDataAdapter
        Dim odtEfectes As DataTable
        Dim odcPK(0) As DataColumn

        ' Skips the placeholder; the grid keeps whatever it showed before.
        If Strings.Left(comboProveïdors.Text, 3) <> "..." Then
            ' The code starts at character 27 (25 description characters plus one space). In the
            ' example above, Mid returns "400123   " and Trim returns "400123".
            Proveïdor = Trim(Mid(comboProveïdors.Text, 27, 9))

            CadenaSQL = "SELECT VenPagId," & _
            " VenPagControl, VenPagData, VenPagVenciment, VenPagSituació, VenPagImport, VenPagBanc, VenPagObservacions, VenPagImportDivisa, VenPagDivisa" & _
            " From VencimPaga" & _
            " Where VenPagProveidor = ?" & _
            " And UCase(VenPagSituació & '') <> 'PG'" & _
            " Order by VenPagVenciment"

            Using oConn As OleDb.OleDbConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            oConn.Open()
            odaNet = New OleDb.OleDbDataAdapter(CadenaSQL, oConn)
            ' The OleDb parameter is positional, so its value binds to the single ? in the WHERE
            ' clause.
            odaNet.SelectCommand.Parameters.AddWithValue("?", Proveïdor)
            odtEfectes = New DataTable
            odaNet.Fill(odtEfectes)
            End Using

            Dim Columna As Byte

            ' With AutoGenerateColumns the grid creates one column per selected field, in SELECT
            ' order. The index-based setup below depends on that order.
            dgv1.DataSource = odtEfectes

            ' Each column is renamed to its field name. btnAcceptar reads Cells("VenPagId"), so
            ' column 0 must keep that name.
            Columna = 0
            Dim dvcEfecteNº As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcEfecteNº
                .Name = "VenPagId"
                .HeaderText = Trad("Efecte Nº{ES}Efecto Nº", "", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 40
            End With
            Columna = Columna + 1
            Dim dvcFacturaNº As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcFacturaNº
                .Name = "VenPagControl"
                .HeaderText = "Factura Nº"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 70
            End With
            Columna = Columna + 1
            Dim dvcData As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcData
                .Name = "VenPagData"
                .HeaderText = Trad(8, "Data", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With
            Columna = Columna + 1
            Dim dvcVenciment As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcVenciment
                .Name = "VenPagVenciment"
                .HeaderText = Trad(80, "Venciment", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With
            Columna = Columna + 1
            Dim dvcSituació As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcSituació
                .Name = "VenPagSituació"
                .HeaderText = "Sit"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 23
            End With
            Columna = Columna + 1
            Dim dvcImport As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcImport
                .Name = "VenPagImport"
                .HeaderText = Trad(11, "Import", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
            End With
            Columna = Columna + 1
            Dim dvcBanc As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcBanc
                .Name = "VenPagBanc"
                .HeaderText = Trad("Banc{ES}Banco", "", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
            End With
            Columna = Columna + 1
            Dim dvcObservacions As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcObservacions
                .Name = "VenPagObservacions"
                .HeaderText = Trad(82, "Observacions", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 200
            End With
            Columna = Columna + 1
            Dim dvcImportDivisa As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcImportDivisa
                .Name = "VenPagImportDivisa"
                .HeaderText = Trad(16, "Import Div.", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
            End With
            Columna = Columna + 1
            Dim dvcDivisa As DataGridViewColumn = dgv1.Columns(Columna)
            With dvcDivisa
                .Name = "VenPagDivisa"
                .HeaderText = "Div."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 25
            End With

            ' Applies the navy header colour to every column after the individual settings.
            For Each dvc As DataGridViewColumn In dgv1.Columns
                dvc.HeaderCell.Style.ForeColor = Color.Navy
            Next

        End If

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim dgvr As DataGridViewRow

        ' Only whole selected rows count; selecting cells without their row header gives a count
        ' of zero and shows the message.
        If dgv1.SelectedRows.Count > 0 Then
            'Omplim pbTriats
            pbTriats.Clear()

            For Each dgvr In dgv1.SelectedRows
                ' pbTriats is cleared first, so it holds only this selection, in the grid's
                ' SelectedRows order.
                pbTriats.Add(dgvr.Cells("VenPagId").Value)
            Next

            Me.Close()

        Else
            Dim Missatge As String
            Missatge = "Seleccioneu els efectes prement el requadre a l'esquerra de cada línia.{ES}Seleccione los efectos pulsando el recuadro a la izquierda de cada linea."
            MsgBox(Trad(Missatge, "", False))
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Clearing pbTriats before closing means a cancel leaves no ids from an earlier accept.
        pbTriats.Clear()
        Me.Close()
    End Sub
End Class
