' Searches accounting entries (journal headers in AssentCap joined with their lines in AssentDet)
' and shows the results in a read-only grid. There are two query paths. The first lists only
' entries whose debits and credits do not balance. The second lists entry lines that match one
' chosen criterion, optionally limited to the active journal. btnCercar_Click builds the SQL,
' opens a fresh connection, fills mGridTable and binds it through BS_DGV/BN_DGV, then
' zConfigurarDGV shapes the columns for whichever query ran. Double-clicking a row either opens
' the entry's card or, on the note column, edits that line's note and runs the search again to
' refresh the grid.
Imports System.Data.OleDb
Public Class frmAssentamentsCercar

#Disable Warning CA2213 ' Els camps dispossables s'han de suprimir
    ''' <summary>
    ''' Adapter and table for the grid are recreated on every search, so they always reflect the
    ''' last query run.
    ''' </summary>
    Private mGridAdapt As OleDbDataAdapter
    Private mGridTable As DataTable
#Enable Warning CA2213 ' Els camps dispossables s'han de suprimir
#Disable Warning CA2213 ' Els camps dispossables s'han de suprimir
    Private mTotalAdapt As OleDbDataAdapter
#Enable Warning CA2213 ' Els camps dispossables s'han de suprimir
    Private mTotalTable As DataTable
#Disable Warning CA2213 ' Els camps dispossables s'han de suprimir
    ''' <summary>
    ''' Connection used by the search; each search disposes it and replaces it with a new one built
    ''' from LaActual.CadenaConnexió, and FormClosing closes it if still open.
    ''' </summary>
    Private mConn As New OleDbConnection
#Enable Warning CA2213 ' Els camps dispossables s'han de suprimir

    ''' <summary>
    ''' Set in Load and cleared on the first Activated, so the one-time activation setup runs once
    ''' per opening of the form and not every time it regains focus.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True

    ''' <summary>
    ''' Activated fires whenever the form gets focus; the flag limits this work to the first time.
    ''' </summary>
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                Me.Refresh()

                ' The all-journals checkbox is only offered when multi-journal mode is on; its
                ' Checked state is still read by the search even when hidden.
                If LaActual.OpcióMultiDiari Then
                    chkTotsDiaris.Visible = True
                Else
                    chkTotsDiaris.Visible = False
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & "_Activated" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Unticks the menu entry that tracks this form, saves its position and size under the form's
    ''' name for the next Load, and closes the search connection if a search left it open.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True

            ' Position and size are restored from the settings saved by FormClosing, under the
            ' same form name; width and height are further capped by Math.Min at the size of
            ' pbfrmlogo, so the form never grows beyond it.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = Math.Min(FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax), pbfrmlogo.Width)
            Me.Height = Math.Min(FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax), pbfrmlogo.Height)

            'Nomes continuem si idioma <> 'ca' (caldria ignorar idioma = '')
            If pbIdiomaActual <> "CA" Then

                ' Tag holds the translation key; controls with an empty Tag keep their designer
                ' text.
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

                ' Controls are walked as Object, so tag, text, name and Controls are resolved late
                ' at run time. Only the form's direct children and, one level down, children of
                ' controls whose name starts with grp are translated; deeper nesting is left as
                ' is.
                For Each FormObject As Object In Me.Controls
                    If FormObject.tag <> "" Then FormObject.text = Trad(FormObject.tag, FormObject.text, False)
                    If LCase(Strings.Left(FormObject.name, 3)) = "grp" Then
                        For Each GrupObject As Object In FormObject.Controls
                            If GrupObject.tag <> "" Then GrupObject.text = Trad(GrupObject.tag, GrupObject.text, False)
                        Next
                    End If
                Next
            End If


        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab, so pressing Enter moves to the next field instead of triggering a
    ''' default button.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Builds one SQL statement from the selected option and fills the grid with it. CerCri holds
    ''' the WHERE criterion, CerBs records that a usable criterion was formed, and CerValor, when
    ''' not Nothing, is the single value bound to the one ? placeholder. Numeric and date values go
    ''' into the text through aSqlPunt/aSqlDate, while free-text values go through the parameter.
    ''' </summary>
    Private Sub btnCercar_Click(sender As Object, e As EventArgs) Handles btnCercar.Click
        Dim CerCri As String = ""
        Dim CerCap As String = ""
        Dim CerBs As Boolean = False
        Dim CerValor As String = Nothing
        Try
            ' Unbalanced-entries mode ignores every other option and lists whole entries, not
            ' lines.
            If optDesquadrats.Checked Then
                Dim TotsDiaris As String = ""
                ' Concatenating AscDiari with '' turns a Null journal into an empty string, so the
                ' comparison and the grouping treat missing journals as ''. The journal filter
                ' applies here only in multi-journal mode with the checkbox off.
                If LaActual.OpcióMultiDiari Then
                    If Not chkTotsDiaris.Checked Then
                        TotsDiaris = "Where AscDiari & '' = '" & LaActual.DiariActiuId & "' "
                    Else
                        TotsDiaris = ""
                    End If
                End If
                ' Groups lines by journal and entry number and sums debits as positive and credits
                ' as negative. For example, D 100.00 and H 99.99 give 0.01, which is above .001,
                ' so the entry is listed; D 100 and H 100 give 0, so it is not. The threshold
                ' absorbs floating rounding residue. First() picks the header fields from each
                ' group.
                CerCap = "SELECT First(AssentCap.AscDiari & '') as xDiari, First(AssentCap.AscNúmero) as xNúmero, First(AssentCap.AscData) as xData, First(AssentDet.AsdIdCap) as xIdCap, Sum(IIf([AsdDH]='D',[AsdImport],-[AsdImport])) As xImport FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & TotsDiaris & "GROUP BY AssentCap.AscDiari & '', AssentCap.AscNúmero HAVING Abs(Sum(IIf([AsdDH]='D',[AsdImport],-[AsdImport]))) > .001"
            Else
                ' Left joins keep headers without lines and lines without account or note, so the
                ' empty-entry option can find headers whose AsdIdDet is Null. Aliases starting
                ' with x match the names used by zConfigurarDGV and the double-click handlers.
                CerCap = "SELECT AssentCap.AscIdCap AS xIdCap, AssentCap.AscNúmero AS xNúmero, AssentCap.AscData AS xData, AssentCap.AscTipus, AssentCap.AscDescripció, AssentCap.AscDiari AS xDiari, AssentDet.AsdIdDet, AssentDet.AsdIdCap, AssentDet.AsdLínia, AssentDet.AsdCompte, AssentDet.AsdCentreCost, AssentDet.AsdDH, AssentDet.AsdDescripció AS xDescripció, AssentDet.AsdControl, AssentDet.AsdImport AS xImport, AssentDet.AsdIdDivisa, AssentDet.AsdImportDivisa, Comptes.ComDescripció, AssentDetNotes.AsdnNota FROM (AssentCap Left JOIN (AssentDet LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet"
                ' Each option overwrites CerCri, so if more than one were checked, the last block
                ' in this order would win.
                If optNúmero.Checked Then
                    CerCri = "AscNúmero = " & aSqlPunt(txtNúmero.Text)
                    CerBs = True
                End If
                If optAscIdCap.Checked Then
                    CerCri = "AscIdCap = " & aSqlPunt(txtAscIdCap.Text)
                    CerBs = True
                End If
                If optAsdIdDet.Checked Then
                    CerCri = "AsdIdDet = " & aSqlPunt(txtAsdIdDet.Text)
                    CerBs = True
                End If
                ' A valid start date alone gives an exact-date match, and a valid end date as well
                ' turns it into an inclusive range. An invalid start date leaves CerBs False, so
                ' the query returns nothing.
                If optData.Checked Then
                    If IsDate(txtDataA.Text) Then
                        If IsDate(txtDataZ.Text) Then
                            CerCri = "AscData >= " & aSqlDate(txtDataA.Text, True) & " And AscData <= " & aSqlDate(txtDataZ.Text, True)
                            CerBs = True
                        Else
                            CerCri = "AscData = " & aSqlDate(txtDataA.Text, True)
                            CerBs = True
                        End If
                    End If
                End If
                If optCompte.Checked Then
                    ' The ? is positional in OleDb; the value is bound once the adapter exists. It
                    ' is the only placeholder in the statement.
                    CerCri = "AsdCompte = ?"
                    CerValor = Trim(txtCompte.Text)
                    CerBs = True
                End If
                If optDescripció.Checked Then
                    CerCri = "AsdDescripció like ?"
                    ' Wrapping the trimmed text in % makes it a contains search. For example, rent
                    ' matches any description with rent anywhere in it.
                    CerValor = "%" & Trim(txtDescripció.Text) & "%"
                    CerBs = True
                End If
                If optNota.Checked Then
                    CerCri = "AsdnNota like ?"
                    CerValor = "%" & Trim(txtNota.Text) & "%"
                    CerBs = True
                End If
                If optControl.Checked Then
                    CerCri = "AsdControl = ?"
                    CerValor = Trim(txtControl.Text)
                    CerBs = True
                End If
                If optImport.Checked Then
                    ' CDbl makes a non-numeric amount raise an error, which the Catch reports; the
                    ' range is inclusive. txtImportMin_LostFocus copies the minimum into an empty
                    ' maximum, so entering only 50 searches for exactly 50.
                    CerCri = "AsdImport >= " & aSqlPunt(CDbl(txtImportMin.Text)) & " And AsdImport <= " & aSqlPunt(CDbl(txtImportMax.Text))
                    CerBs = True
                End If
                If optDivisa.Checked Then
                    CerCri = "AsdIdDivisa = ?"
                    CerValor = Trim(txtDivisa.Text)
                    CerBs = True
                End If
                If optCentreCost.Checked Then
                    CerCri = "AsdCentreCost = ?"
                    CerValor = Trim(txtCentreCost.Text)
                    CerBs = True
                End If
                If optBuits.Checked Then
                    ' Finds headers with no detail lines, which only the left join to AssentDet
                    ' can return.
                    CerCri = "AsdIdDet is Null"
                    CerBs = True
                End If
                If CerBs Then
                    ' With the checkbox off the search is limited to the active journal, whether
                    ' or not multi-journal mode is on. Ordering by journal, number and line keeps
                    ' each entry's lines together in sequence.
                    If chkTotsDiaris.Checked Then
                        CerCap = CerCap & " Where " & CerCri & " Order by AscDiari & '', AscNúmero, AsdLínia"
                    Else
                        CerCap = CerCap & " Where AscDiari & '' = '" & LaActual.DiariActiuId & "' And " & CerCri & " Order by AscDiari & '', AscNúmero, AsdLínia"
                    End If
                Else
                    ' When no criterion was formed, Where false still runs the query. It returns
                    ' the column set with zero rows, so the grid can be configured and the
                    ' not-found message shown.
                    CerCap = CerCap & " Where false"
                End If
            End If

            ' Fill leaves an already open connection open, so mConn stays open after the search
            ' until the next search or FormClosing closes it.
            mConn.Dispose()
            mConn = New OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()

            mGridAdapt = New OleDbDataAdapter(CerCap, mConn)
            ' Added only when the criterion used a ? placeholder; adding it for criteria with no
            ' placeholder would make the parameter count mismatch.
            If CerValor IsNot Nothing Then mGridAdapt.SelectCommand.Parameters.AddWithValue("?", CerValor)
            mGridTable = New DataTable
            mGridAdapt.Fill(mGridTable)

            ' The BindingSource sits between table and grid, and the navigator's add and delete
            ' buttons are hidden because the results are read-only.
            BS_DGV.DataSource = mGridTable
            BS_DGV.Filter = ""
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            ' Must run after DataSource is set, since it looks up columns by the names the query
            ' produced.
            zConfigurarDGV(optDesquadrats.Checked)


            If mGridTable.Rows.Count = 0 Then
                MsgBox(Trad("No s'ha trobat cap assentament{ES}No se ha encontrado ningun asiento", "", False))
            Else
                ' Cell 1 is xNúmero in both queries, and zConfigurarDGV always makes it visible.
                ' Setting the current cell in a hidden column would throw.
                dgv1.CurrentCell = dgv1.Rows(0).Cells(1)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " btnCercar_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Private Sub zConfigurarDGV(Optional xDesquadrats As Boolean = False)
        Dim I As Integer
        Try
            With dgv1
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .ReadOnly = True
                .DataSource = BS_DGV
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            For Each column As Object In dgv1.Columns
                column.Visible = False
            Next

            I = 0
            If xDesquadrats Then
                ' The journal column still gets a display position even when hidden outside
                ' multi-journal mode.
                With dgv1.Columns("xDiari")
                    .DisplayIndex = I
                    .Width = 50
                    .HeaderText = Trad("Diari{ES}Diario", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = LaActual.OpcióMultiDiari
                End With

                I += 1
                With dgv1.Columns("xNúmero")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 55
                    .HeaderText = Trad(7.001, "núm.", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                I += 1
                With dgv1.Columns("xData")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad(8, "Data", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End With

                I += 1
                ' The unbalanced query's xImport is the net debit-minus-credit difference, so a
                ' negative value means credits exceed debits.
                With dgv1.Columns("xImport")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 75
                    .HeaderText = Trad(11, "Import", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With

                I += 1
                ' Shaded grey because it is the internal header id that btnConsultar_Click passes
                ' to the entry card.
                With dgv1.Columns("xIdCap")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Id.As."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.BackColor = Color.LightGray
                End With

            Else
                With dgv1.Columns("xDiari")
                    .DisplayIndex = I
                    .Width = 50
                    .HeaderText = Trad("Diari{ES}Diario", "", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = LaActual.OpcióMultiDiari
                End With

                I += 1
                With dgv1.Columns("xNúmero")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 55
                    .HeaderText = Trad(7.001, "núm.", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                I += 1
                With dgv1.Columns("AsdLínia")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 35
                    .HeaderText = "lín"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                I += 1
                With dgv1.Columns("xData")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad(8, "Data", False)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End With

                I += 1
                With dgv1.Columns("AsdCompte")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 68
                    .HeaderText = Trad(9, "Compte", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                I += 1
                With dgv1.Columns("ComDescripció")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 200
                    .HeaderText = ""
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                I += 1
                With dgv1.Columns("xDescripció")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 250
                    .HeaderText = ""
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                I += 1
                With dgv1.Columns("AsdControl")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Ctrl"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                I += 1
                With dgv1.Columns("AsdDH")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 30
                    .HeaderText = "D/H"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With

                I += 1
                With dgv1.Columns("xImport")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 75
                    .HeaderText = Trad(11, "Import", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                End With

                ' Cost-centre and currency columns follow the accounting's enabled options, but
                ' they keep their display positions when hidden.
                I += 1
                With dgv1.Columns("AsdCentreCost")
                    .DisplayIndex = I
                    .Visible = LaActual.OpcióCostos
                    .Width = 50
                    .HeaderText = "C.C."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With

                I += 1
                With dgv1.Columns("AsdIdDivisa")
                    .DisplayIndex = I
                    .Width = 35
                    .HeaderText = Trad(15, "Div.", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Visible = LaActual.OpcióDivisa
                End With

                I += 1
                With dgv1.Columns("AsdImportDivisa")
                    .DisplayIndex = I
                    .Width = 78
                    .HeaderText = Trad(16, "Import Div.", True)
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                    .Visible = LaActual.OpcióDivisa
                End With

                I += 1
                With dgv1.Columns("AsdnNota")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Nota"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End With

                I += 1
                With dgv1.Columns("AsdIdCap")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Id.As."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.BackColor = Color.LightGray
                End With

                I += 1
                With dgv1.Columns("AsdIdDet")
                    .DisplayIndex = I
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Id.lin"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.BackColor = Color.LightGray
                End With
            End If

            dgv1.Visible = True

        Catch ex As Exception
            MsgBox(Me.Name & " zConfigurarDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Each option shows only its own input box and focuses it; the box's LostFocus normalizes what
    ''' was typed before the search reads it.
    ''' </summary>
    Private Sub optNúmero_CheckedChanged(sender As Object, e As EventArgs) Handles optNúmero.CheckedChanged
        txtNúmero.Visible = optNúmero.Checked
        If optNúmero.Checked Then txtNúmero.Focus()
    End Sub
    Private Sub txtNúmero_LostFocus(sender As Object, e As EventArgs) Handles txtNúmero.LostFocus
        ' Converts the typed number through PuntToComa to a whole number and writes it back, so
        ' aSqlPunt later receives a numeric text. Text that does not convert raises an error here.
        txtNúmero.Text = CLng(PuntToComa(txtNúmero.Text, True))
    End Sub
    Private Sub optAscIdCap_CheckedChanged(sender As Object, e As EventArgs) Handles optAscIdCap.CheckedChanged
        txtAscIdCap.Visible = optAscIdCap.Checked
        If optAscIdCap.Checked Then txtAscIdCap.Focus()
    End Sub
    Private Sub txtAscIdCap_LostFocus(sender As Object, e As EventArgs) Handles txtAscIdCap.LostFocus
        txtAscIdCap.Text = CLng(PuntToComa(txtAscIdCap.Text, True))
    End Sub
    Private Sub optAsdIdDet_CheckedChanged(sender As Object, e As EventArgs) Handles optAsdIdDet.CheckedChanged
        txtAsdIdDet.Visible = optAsdIdDet.Checked
        If optAsdIdDet.Checked Then txtAsdIdDet.Focus()
    End Sub
    Private Sub txtAsdIdDet_LostFocus(sender As Object, e As EventArgs) Handles txtAsdIdDet.LostFocus
        txtAsdIdDet.Text = CLng(PuntToComa(txtAsdIdDet.Text, True))
    End Sub
    Private Sub optData_CheckedChanged(sender As Object, e As EventArgs) Handles optData.CheckedChanged
        txtDataA.Visible = optData.Checked
        txtDataZ.Visible = optData.Checked
        If optData.Checked Then txtDataA.Focus()
    End Sub
    Private Sub txtDataA_LostFocus(sender As Object, e As EventArgs) Handles txtDataA.LostFocus
        ' ComprovarDates checks and rewrites the date text. btnCercar_Click then uses IsDate on
        ' the result to decide between an exact date, a range or no criterion.
        txtDataA.Text = ComprovarDates(txtDataA, True)
    End Sub
    Private Sub txtDataZ_LostFocus(sender As Object, e As EventArgs) Handles txtDataZ.LostFocus
        txtDataZ.Text = ComprovarDates(txtDataZ, True)
    End Sub
    Private Sub optCompte_CheckedChanged(sender As Object, e As EventArgs) Handles optCompte.CheckedChanged
        txtCompte.Visible = optCompte.Checked
        If optCompte.Checked Then txtCompte.Focus()
    End Sub
    Private Sub txtCompte_LostFocus(sender As Object, e As EventArgs) Handles txtCompte.LostFocus
        txtCompte.Text = Trim(txtCompte.Text)
    End Sub
    Private Sub optDescripció_CheckedChanged(sender As Object, e As EventArgs) Handles optDescripció.CheckedChanged
        txtDescripció.Visible = optDescripció.Checked
        If optDescripció.Checked Then txtDescripció.Focus()
    End Sub
    Private Sub txtDescripció_LostFocus(sender As Object, e As EventArgs) Handles txtDescripció.LostFocus
        txtDescripció.Text = Trim(txtDescripció.Text)
    End Sub
    Private Sub optNota_CheckedChanged(sender As Object, e As EventArgs) Handles optNota.CheckedChanged
        txtNota.Visible = optNota.Checked
        If optNota.Checked Then txtNota.Focus()
    End Sub
    Private Sub txtNota_LostFocus(sender As Object, e As EventArgs) Handles txtNota.LostFocus
        txtNota.Text = Trim(txtNota.Text)
    End Sub
    Private Sub optControl_CheckedChanged(sender As Object, e As EventArgs) Handles optControl.CheckedChanged
        txtControl.Visible = optControl.Checked
        If optControl.Checked Then txtControl.Focus()
    End Sub
    Private Sub txtControl_LostFocus(sender As Object, e As EventArgs) Handles txtControl.LostFocus
        txtControl.Text = Trim(txtControl.Text)
    End Sub
    Private Sub optImport_CheckedChanged(sender As Object, e As EventArgs) Handles optImport.CheckedChanged
        txtImportMin.Visible = optImport.Checked
        txtImportMax.Visible = optImport.Checked
        If optImport.Checked Then txtImportMin.Focus()
    End Sub
    ''' <summary>
    ''' Normalizes the amount and, when no maximum is given yet, copies it there so a single amount
    ''' becomes an exact-value search.
    ''' </summary>
    Private Sub txtImportMin_LostFocus(sender As Object, e As EventArgs) Handles txtImportMin.LostFocus
        txtImportMin.Text = CDbl(PuntToComa(txtImportMin.Text, True))
        If txtImportMax.Text = "" Then txtImportMax.Text = txtImportMin.Text
    End Sub
    Private Sub txtImportMax_LostFocus(sender As Object, e As EventArgs) Handles txtImportMax.LostFocus
        txtImportMax.Text = CDbl(PuntToComa(txtImportMax.Text, True))
    End Sub
    Private Sub optDivisa_CheckedChanged(sender As Object, e As EventArgs) Handles optDivisa.CheckedChanged
        txtDivisa.Visible = optDivisa.Checked
        If optDivisa.Checked Then txtDivisa.Focus()
    End Sub

    Private Sub txtImportMin_TextChanged(sender As Object, e As EventArgs) Handles txtImportMin.TextChanged

    End Sub

    Private Sub txtDivisa_LostFocus(sender As Object, e As EventArgs) Handles txtDivisa.LostFocus
        txtDivisa.Text = Trim(txtDivisa.Text)
    End Sub
    Private Sub optCentreCost_CheckedChanged(sender As Object, e As EventArgs) Handles optCentreCost.CheckedChanged
        txtCentreCost.Visible = optCentreCost.Checked
        If optCentreCost.Checked Then txtCentreCost.Focus()
    End Sub
    Private Sub txtCentreCost_LostFocus(sender As Object, e As EventArgs) Handles txtCentreCost.LostFocus
        txtCentreCost.Text = Trim(txtCentreCost.Text)
    End Sub
    ''' <summary>
    ''' Opens the entry card for the header of the selected row as a modal dialog. mAsdIdDet = 0
    ''' passes no particular line, and nothing happens when there is no current row. xIdCap exists
    ''' in both queries, so this works for unbalanced results too.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim frmFitxa As New frmAssentamentFitxa
        If IsNothing(dgv1.CurrentRow) Then
        Else
            With frmFitxa
                .mAsdIdDet = 0
                .mAscIdCap = dgv1.CurrentRow.Cells("xIdCap").Value
                .mClsComptabilitat = LaActual
                .ShowDialog()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' ColumnIndex counts columns as the query returned them, not their display order. In the
    ''' detail query, position 18 is AsdnNota, so a double-click on the note edits it and any other
    ''' cell opens the entry card. The unbalanced query has only five columns, so for it this branch
    ''' never matches.
    ''' </summary>
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Dim x As clsGwAssentDet
        Dim mConn As OleDbConnection
        Try
            If e.ColumnIndex = 18 Then
                If optDesquadrats.Checked Then
                Else
                    Dim frmNota As New frmAssentamentEditNota
                    'Bolcar observacions a la global (que les trobaré al "load" -de primeres)
                    With frmNota
                        ' The note goes to the dialog through the global pbTriatNota, which the
                        ' dialog reads on load and writes back before closing. The other fields
                        ' are copied as read-only labels; & "" turns Null cells into empty text.
                        pbTriatNota = dgv1.CurrentRow.Cells("AsdnNota").Value & ""
                        .lblDiari.Text = dgv1.CurrentRow.Cells("xDiari").Value & ""
                        .lblLínia.Text = dgv1.CurrentRow.Cells("AsdLínia").Value & ""
                        .lblNúmero.Text = dgv1.CurrentRow.Cells("xNúmero").Value & ""
                        .lblCompte.Text = dgv1.CurrentRow.Cells("AsdCompte").Value & ""
                        .lblNomCompte.Text = dgv1.CurrentRow.Cells("ComDescripció").Value & ""
                        .ShowDialog()
                        .Dispose()
                    End With
                    'Capturar les notes de la global (en l'escenari "1", amb retorn a la global)
                    'Carreguem assentaments detall
                    x = New clsGwAssentDet
                    mConn = New OleDbConnection
                    mConn = New OleDbConnection(LaActual.CadenaConnexió)
                    mConn.Open()
                    Try
                        With x
                            .Carregar(dgv1.CurrentRow.Cells("AsdIdDet").Value, mConn)
                            .AsdnNota = pbTriatNota
                            .Desar(mConn)
                        End With
                    Finally
                        mConn.Close()
                    End Try
                    ' Runs the same search again so the grid shows the saved note. The grid is
                    ' rebuilt from scratch and the current cell returns to the first row.
                    btnCercar_Click(sender, e)
                End If
            Else
                btnConsultar_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Class
