' Lets the user pick an .mdb accounting file, shows its predefined-entry headers (PreAssentCap)
' and detail lines (PreAssentDet) in two read-only grids, and copies the selected headers with
' their lines into LaActual. The browse button gets a path from zExplorar and calls zCarregarDGV,
' which loads clsComptabilitatOrigen from that path and fills both grids. Entering a header cell
' filters the detail grid to that header. btnAcceptar_Click reads from clsComptabilitatOrigen, so
' a successful load must come before any import. mConn is shared by the loader and FormClosing.
Imports System.Data.OleDb

Public Class frmAssentamentsPredefImport

    ''' <summary>
    ''' Connection used only while zCarregarDGV fills the grids; it is a field so FormClosing can
    ''' still close it if a load stops between Open and Close.
    ''' </summary>
    Private mConn As OleDbConnection
    ''' <summary>
    ''' Source accounting opened from the chosen file; zCarregarDGV loads it and btnAcceptar_Click
    ''' reads the headers to copy from it.
    ''' </summary>
    Private clsComptabilitatOrigen As New clsGwComptabilitat


    ''' <summary>
    ''' An empty path box starts the dialog from LaActual.Camí. The grids are reloaded even after a
    ''' cancel: the box then holds "" and zCarregarDGV stops at its File.Exists check, leaving the
    ''' grids as they were.
    ''' </summary>
    Private Sub btnExplorarB_Click(sender As Object, e As EventArgs) Handles btnExplorar.Click

        If txtRutaBD.Text = "" Then
            txtRutaBD.Text = zExplorar(LaActual.Camí)
        Else
            txtRutaBD.Text = zExplorar(txtRutaBD.Text)
        End If

        'Carregar dgv
        zCarregarDGV()

    End Sub

    ''' <summary>
    ''' Returns the chosen file name, or "" when the dialog is cancelled or throws.
    ''' </summary>
    Private Function zExplorar(ByVal xCamí As String) As String

        Dim x As String = ""

        Try

            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                ' The initial folder is set only when no path is given; otherwise FileName alone
                ' places the dialog.
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació

                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    x = .FileName
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try

        Return x

    End Function

    ''' <summary>
    ''' xId names a header row to make current, and 0 means none. The only call in this file passes
    ''' no argument, so the selection loop below is skipped.
    ''' </summary>
    Private Sub zCarregarDGV(Optional ByVal xId As Long = 0)

        Try

            'Reinicialitzar Comptabilitat
            If IO.File.Exists(txtRutaBD.Text) = False Then Exit Sub

            ' Buidar is called before Carregar on every reload. If Carregar returns False, the
            ' method exits and the grids keep their old content.
            clsComptabilitatOrigen.Buidar()

            'carregar
            If clsComptabilitatOrigen.Carregar(txtRutaBD.Text, False, False, True, "") = False Then Exit Sub

            'conexio
            Dim strSQL As String = "Select * From PreAssentCap Order by PreAscDescripció"
            ' Each reload opens a new connection, so any earlier one is disposed before the field
            ' is replaced.
            If mConn IsNot Nothing Then mConn.Dispose()
            ' Viewing uses the read-only connection string; the import opens its own connection
            ' with CadenaConnexió.
            mConn = New OleDbConnection(clsComptabilitatOrigen.CadenaConnexióReadOnly)
            mConn.Open()
            Dim myAdapter As New OleDbDataAdapter(strSQL, mConn)
            Dim myDataTable As New DataTable()
            ' Fill copies the whole table into memory, so the grids keep working after the
            ' connection is closed at the end.
            myAdapter.Fill(myDataTable)
            BS_DGV.DataSource = myDataTable
            BS_DGV.Filter = ""
            With BN_DGV
                ' Hiding the navigator's add and delete buttons, together with ReadOnly on the
                ' grid, keeps the source rows view-only.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Dim nCol As Integer = 0
            ' Columns are looked up by name. If the source table lacks one, Columns(name) returns
            ' Nothing and the With block throws, which is caught below. Cells(0) elsewhere means
            ' the first column of the query result, not DisplayIndex 0, and the code relies on
            ' that being PreAscIdCap.
            With dgv1.Columns("PreAscIdCap")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 62
                .HeaderText = "PreAscIdCap"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            nCol += 1
            With dgv1.Columns("PreAscDescripció")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 250
                .HeaderText = Trad(10, "Descripció", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmetre1")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "a1"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmetre2")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "a2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmQuant1")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "n1"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmQuant2")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmQuant3")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "n3"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nCol += 1
            With dgv1.Columns("PreAscParàmQuant4")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 100
                .HeaderText = "n4"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            dgv1.Visible = True

            ' Example: with xId = 7, the first row whose hidden id cell holds 7 becomes current
            ' through cell 1, because a hidden cell cannot be made current.
            If myDataTable.Rows.Count > 0 And xId <> 0 Then
                For Each row As DataGridViewRow In dgv1.Rows
                    If row.Cells(0).Value = xId Then
                        dgv1.CurrentCell = row.Cells(1)
                        Exit For
                    End If
                Next
            End If

            'carregar Llista
            Dim MyTableFilles As New DataTable
            Dim DataAdapterFilles As New OleDbDataAdapter
            ' All detail lines of every header are loaded at once; dgv1_CellEnter then narrows
            ' them through BS_Detall.Filter.
            Dim strSQLFilles As String = "SELECT * FROM PreAssentDet order by PreAsdLínia"
            DataAdapterFilles = New OleDbDataAdapter(strSQLFilles, mConn)
            MyTableFilles = New DataTable
            DataAdapterFilles.Fill(MyTableFilles)
            BS_Detall.DataSource = MyTableFilles
            dgvDet.DataSource = BS_Detall
            Dim nColLl As Integer = 0
            ' Every column is hidden first and only the six below are shown again, so other
            ' columns, such as PreAsdIdCap used by the filter, stay out of view.
            For Each c In dgvDet.Columns
                c.Visible = False
            Next
            With dgvDet.Columns("PreAsdLínia")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 55
                .HeaderText = "Lin."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            nColLl += 1
            With dgvDet.Columns("PreAsdCompte")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 90
                .HeaderText = Trad(9, "Compte")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nColLl += 1
            With dgvDet.Columns("PreAsdDH")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 30
                .HeaderText = "D/H"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            nColLl += 1
            With dgvDet.Columns("PreAsdDescripció")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 250
                .HeaderText = Trad(10, "Descripció")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nColLl += 1
            With dgvDet.Columns("PreAsdControl")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 100
                .HeaderText = "Control"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            nColLl += 1
            With dgvDet.Columns("PreAsdImport")
                .DisplayIndex = nColLl
                .Visible = True
                .Width = 100
                .HeaderText = Trad("Import/Fòrmula{ES}Importe/Fórmula")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            dgvDet.Visible = True

            ' If an exception skips this, the connection stays open until the next load or
            ' Me_FormClosing closes it.
            mConn.Close()
            ' After Dispose the field is not Nothing but its State is Closed, so FormClosing does
            ' not close it a second time.
            mConn.Dispose()

        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR() + ex.Message, vbExclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Each time a header cell gets focus, the detail view is limited to that header's lines. For
    ''' example, id 12 gives the filter "PreAsdIdCap=12". A value in cell 0 that cannot convert to
    ''' Long throws, and the message box reports it.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim id As Long = dgv1.CurrentRow.Cells(0).Value      'idCap
                BS_Detall.Filter = "PreAsdIdCap=" & id
            End If

        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR() + ex.Message, vbExclamation)

        End Try
    End Sub


    ''' <summary>
    ''' The form's position and size are saved first, then the connection is closed only if a load
    ''' left it open.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, CObj(Me.Left), CObj(Me.Top), CObj(Me.Width), CObj(Me.Height))
            If mConn IsNot Nothing AndAlso mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR() + ex.Message, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the geometry that FormClosing stored under Me.Name.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            'redimensionar
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Traduir
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Besides first-level controls, translation goes one level deeper only for controls
            ' whose name starts with "grp" (any case). Controls with an empty Tag keep their text.
            For Each ct In Me.Controls 'Únicament Labels de primer nivell (no dins Panels ni GroupBoxes ni SplitContainers...
                If ct.tag <> "" Then ct.text = Trad(ct.tag, ct.text)
                If LCase(Microsoft.VisualBasic.Left(ct.name, 3)) = "grp" Then
                    For Each ctGrp In ct.Controls
                        If ctGrp.tag <> "" Then ctGrp.text = Trad(ctGrp.tag, ctGrp.text)
                    Next
                End If
            Next

        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR() + ex.Message, vbExclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Needs a current header row. The copy itself runs over SelectedRows.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click

        If IsNothing(dgv1.CurrentRow) Then Exit Sub

        Try
            Dim strMsg As String = Trad("Voleu importar els assentaments seleccionats? {ES}Desea importar los asientos seleccionados? ")
            If MsgBox(strMsg, vbYesNo, "Importar") = MsgBoxResult.Yes Then


                Me.Cursor = Cursors.WaitCursor
                ' clCap is reused: Carregar refills it from the source for each selected row.
                Dim clCap As New clsGwAssentPredCap


                For Each r In dgv1.SelectedRows
                    Dim xIdCap As Long = r.Cells("PreAscIdCap").Value      'idCap

                    'carregar valors de l'original
                    clCap.Carregar(clsComptabilitatOrigen, xIdCap)

                    'crear cabecera nueva
                    Dim clDes As New clsGwAssentPredCap
                    ' CrearNouRegistre returns the new header id in LaActual. The record is then
                    ' loaded, given the source values and saved. Each & "" turns a missing value
                    ' into an empty string.
                    Dim idcapDes = clDes.CrearNouRegistre(LaActual)
                    With clDes
                        .Carregar(LaActual, idcapDes)
                        .PreAscDescripció = clCap.PreAscDescripció & ""
                        .PreAscParàmetre1 = clCap.PreAscParàmetre1 & ""
                        .PreAscParàmetre2 = clCap.PreAscParàmetre2 & ""
                        .PreAscParàmQuant1 = clCap.PreAscParàmQuant1 & ""
                        .PreAscParàmQuant2 = clCap.PreAscParàmQuant2 & ""
                        .PreAscParàmQuant3 = clCap.PreAscParàmQuant3 & ""
                        .PreAscParàmQuant4 = clCap.PreAscParàmQuant4 & ""
                        .Desar(LaActual)
                    End With

                    'Detall
                    '--------------------------------------------
                    Dim MyConn As OleDbConnection
                    ' A fresh connection with the full connection string is opened for each
                    ' selected header.
                    MyConn = New OleDbConnection(clsComptabilitatOrigen.CadenaConnexió)
                    MyConn.Open()
                    Try
                    Dim DataAdapterFilles As New OleDbDataAdapter
                    Dim nFila As Integer = 0
                    Dim objCommand As New OleDbCommand
                    Dim MyTableFilles As New DataTable
                    ' Only the lines of this header are read. xIdCap is a Long, so the SQL text
                    ' gets a plain number.
                    Dim strSQLFilles As String = "Select * from PreAssentDet where PreAsdIdCap=" & xIdCap
                    DataAdapterFilles = New OleDbDataAdapter(strSQLFilles, MyConn)
                    DataAdapterFilles.Fill(MyTableFilles)

                    Dim clLin As New clsGwAssentPredDet
                    For Each r1 As DataRow In MyTableFilles.Rows
                        'carregar valors de l'original
                        With clLin
                            ' Each source line becomes a new record in LaActual linked to
                            ' idcapDes, which is loaded, filled and saved. clLin is reused for
                            ' every line.
                            .Carregar(LaActual, clLin.CrearNouRegistre(LaActual, idcapDes))
                            ' The line number is copied as it is, so the copied lines keep the
                            ' source order.
                            .PreAsdLínia = r1.Item("PreAsdLínia")
                            .PreAsdCompte = r1.Item("PreAsdCompte") & ""
                            .PreAsdCentreCost = r1.Item("PreAsdCentreCost") & ""
                            .PreAsdDH = r1.Item("PreAsdDH") & ""
                            .PreAsdDescripció = r1.Item("PreAsdDescripció") & ""
                            .PreAsdControl = r1.Item("PreAsdControl") & ""
                            .PreAsdImport = r1.Item("PreAsdImport") & ""
                            .Desar(LaActual)
                        End With
                    Next
                    Finally
                    ' The source connection is closed even if a line fails. The exception then
                    ' reaches the outer Catch, and records already saved by Desar are not removed
                    ' here.
                    MyConn.Close()
                    MyConn.Dispose()
                    End Try

                Next


                ' The form closes only after every selected header is copied; answering No leaves
                ' it open.
                Me.Close()

            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset here because an exception skips the reset after the If block.
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR() + ex.Message, vbExclamation)
        End Try

    End Sub
End Class
