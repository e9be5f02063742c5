Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Importa venciments a pagar (VencimPaga) d'una altra comptabilitat o exercici, com
''' frmVencimCobrImportar ho fa amb els de cobrar.
''' </summary>
Public Class frmVencimPagaImportar

    ''' <summary>
    ''' mOrigen holds the source accounting opened from the chosen file. It is emptied and reloaded
    ''' on each fill, so the current company in LaActual is never touched.
    ''' </summary>
    Private mOrigen As New clsGwComptabilitat
    Private mGridTable As DataTable

    Private Sub frmVencimPagaImportar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each cmp As Object In Me.Controls
                If cmp.tag <> "" Then cmp.text = Trad(cmp.tag, cmp.text, False)
            Next
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmVencimPagaImportar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnExplorar_Click(sender As Object, e As EventArgs) Handles btnExplorar.Click
        Try
            With OpenFileDialog1
                .DefaultExt = "mdb"
                ' IIf evaluates both branches. When the box is blank, the dialog starts on the
                ' current company's file.
                .FileName = IIf(Trim(txtAddicional.Text) = "", LaActual.Camí, Trim(txtAddicional.Text))
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog = DialogResult.OK Then
                    Me.txtAddicional.Text = .FileName
                    ' The grid is refilled only on OK. Cancelling keeps the rows already shown.
                    zOmplirGrid()
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " btnExplorar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgv1_SelectionChanged(sender As Object, e As EventArgs) Handles dgv1.SelectionChanged
        Me.lblSelQuants.Text = dgv1.SelectedRows.Count
    End Sub

    Private Sub zOmplirGrid()
        Try
            ' A new table is made first, so a missing file or a failed load shows an empty grid
            ' instead of the previous rows.
            mGridTable = New DataTable
            If File.Exists(Me.txtAddicional.Text) Then
                mOrigen.Buidar()
                If mOrigen.Carregar(Me.txtAddicional.Text, True, False, True, "") Then
                    Dim xConn As New OleDbConnection(mOrigen.CadenaConnexióReadOnly)
                    xConn.Open()
                    ' VencimPaga.* brings every column, including the ones btnImportar copies but
                    ' the grid hides: bank, payment form, document reference and situation date.
                    ' The LEFT JOIN keeps maturities whose supplier is missing from Comptes; their
                    ' ComDescripció is null. Maturities in every situation are listed.
                    Dim xAdapt As New OleDbDataAdapter("SELECT VencimPaga.*, Comptes.ComDescripció FROM VencimPaga LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi Order By VenPagVenciment", xConn)
                    xAdapt.Fill(mGridTable)
                    xConn.Close()
                End If
            End If
            dgv1.DataSource = mGridTable
            ' Every column is hidden, then only the eight listed ones are shown, in the array's
            ' order. An empty table has no columns, so the Contains checks keep it from throwing.
            For Each xCol As DataGridViewColumn In dgv1.Columns
                xCol.Visible = False
            Next
            Dim xN As Integer = 0
            For Each xCamp As String() In {({"VenPagVenciment", Trad(80, "Venciment", True)}), ({"VenPagProveidor", Trad(9, "Compte", True)}),
                                           ({"ComDescripció", Trad(29, "Nom", True)}), ({"VenPagImport", Trad(11, "Import", True)}),
                                           ({"VenPagControl", Trad(120, "Factura", True)}), ({"VenPagData", Trad(8, "Data", True)}),
                                           ({"VenPagSituació", "Sit."}), ({"VenPagObservacions", Trad(82, "Observacions", True)})}
                If dgv1.Columns.Contains(xCamp(0)) Then
                    With dgv1.Columns(xCamp(0))
                        .HeaderText = xCamp(1)
                        .DisplayIndex = xN
                        .Visible = True
                    End With
                    ' xN counts only the columns found, so display indexes stay contiguous. For
                    ' example, without ComDescripció, VenPagImport gets index 2.
                    xN += 1
                End If
            Next
            If dgv1.Columns.Contains("VenPagImport") Then dgv1.Columns("VenPagImport").DefaultCellStyle.Format = "#,0.00"
        Catch ex As Exception
            MsgBox(Me.Name & " zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Un venciment ja és a la comptabilitat actual si n'hi ha un amb les mateixes dates, proveïdor,
    ''' banc, imports, divisa, factura i observacions.
    ''' </summary>
    Private Function zJaExisteix(ByVal xActuals As DataTable, ByVal xFila As DataGridViewRow) As Boolean
        ' Fields are compared as text, so null and empty match, and dates and amounts compare
        ' through their string forms. Payment form, document reference, situation and situation
        ' date are not compared. Each call scans every current row.
        Dim xCamps() As String = {"VenPagData", "VenPagVenciment", "VenPagProveidor", "VenPagBanc", "VenPagImport", "VenPagDivisa", "VenPagImportDivisa", "VenPagControl", "VenPagObservacions"}
        For Each xRow As DataRow In xActuals.Rows
            Dim xIgual As Boolean = True
            For Each xCamp As String In xCamps
                If (xRow(xCamp) & "") <> (xFila.Cells(xCamp).Value & "") Then xIgual = False : Exit For
            Next
            If xIgual Then Return True
        Next
        Return False
    End Function

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Try
            If dgv1.SelectedRows.Count = 0 Then
                MsgBox(Trad("Has de seleccionar algun efecte{ES}Tienes que seleccionar algún efecto", "", False))
                Exit Sub
            End If

            ' The current VencimPaga table is read once into memory and used for both duplicate
            ' passes.
            Dim xConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xConn.Open()
            Dim xActuals As New DataTable
            Dim xAdapt As New OleDbDataAdapter("Select * from VencimPaga", xConn)
            xAdapt.Fill(xActuals)
            xConn.Close()

            Dim xMissatge As String
            Dim xSelected As Long = dgv1.SelectedRows.Count
            Dim xRepetits As Long = 0
            Dim xExcloure As Boolean = False
            For Each dr As DataGridViewRow In dgv1.SelectedRows
                If zJaExisteix(xActuals, dr) Then xRepetits += 1
            Next
            If xRepetits > 0 Then
                xMissatge = GwMissatges.Tradueix(111, "ATENCIÓ !!", False) & fCR(2)
                xMissatge = xMissatge & GwMissatges.Tradueix(2060.103, "# venciments sembla que ja existeixen a la comptabilitat actual", False) & fCR(2)
                xMissatge = Replace(xMissatge, "#", xRepetits)
                xMissatge = xMissatge & GwMissatges.Tradueix(2060.104, "Els voleu excloure de la importació ?", False)
                ' For example, with 5 selected and 2 repeated, Yes leads to a request for 3. No
                ' imports all 5.
                If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    xExcloure = True
                    xSelected = xSelected - xRepetits
                End If
            End If

            ' If every selected row is a duplicate and was excluded, nothing is asked and the form
            ' just closes.
            If xSelected > 0 Then
                xMissatge = GwMissatges.Tradueix(2060.102, "Voleu anexionar aquests # venciments a la comptabilitat actual ?", False)
                xMissatge = Replace(xMissatge, "#", xSelected)
                If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim xVenc As New clsGwVencimPaga
                    ' xSelected is reused here to count only the records actually saved.
                    xSelected = 0
                    For Each dr As DataGridViewRow In dgv1.SelectedRows
                        ' Duplicates are checked against the snapshot taken before importing. Two
                        ' identical selected rows are therefore both imported.
                        If Not (xExcloure AndAlso zJaExisteix(xActuals, dr)) Then
                            ' The object is reset on each pass. CrearNouRegistre returning 0 skips
                            ' the row without a message.
                            xVenc.Buidar()
                            xVenc.VenPagId = xVenc.CrearNouRegistre(LaActual)
                            If xVenc.VenPagId <> 0 Then
                                With xVenc
                                    ' Null dates become NullToDataBuida's value, null amounts
                                    ' become 0, and text fields get & "" so nulls become "".
                                    .VenPagData = NullToDataBuida(dr.Cells("VenPagData").Value)
                                    .VenPagVenciment = NullToDataBuida(dr.Cells("VenPagVenciment").Value)
                                    .VenPagProveidor = dr.Cells("VenPagProveidor").Value & ""
                                    .VenPagBanc = dr.Cells("VenPagBanc").Value & ""
                                    .VenPagFormaPaga = dr.Cells("VenPagFormaPaga").Value & ""
                                    .VenPagImport = NullToZero(dr.Cells("VenPagImport").Value)
                                    .VenPagDivisa = dr.Cells("VenPagDivisa").Value & ""
                                    .VenPagImportDivisa = NullToZero(dr.Cells("VenPagImportDivisa").Value)
                                    .VenPagControl = dr.Cells("VenPagControl").Value & ""
                                    .VenPagRefDocument = dr.Cells("VenPagRefDocument").Value & ""
                                    .VenPagSituació = dr.Cells("VenPagSituació").Value & ""
                                    .VenPagDataSituació = NullToDataBuida(dr.Cells("VenPagDataSituació").Value)
                                    .VenPagObservacions = dr.Cells("VenPagObservacions").Value & ""
                                    ' The entry-line reference is not copied; every imported
                                    ' record gets 0.
                                    .VenPagAsdIdDet = 0
                                    If .Desar(LaActual) Then xSelected += 1
                                End With
                            End If
                        End If
                    Next
                    MsgBox(GwMissatges.Tradueix(201, "Procés finalitzat.", False) & fCR(2) & " + " & xSelected & " reg.")
                End If
            End If
            ' The form closes after any answer once rows were selected, including when the import
            ' was declined.
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & " btnImportar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
