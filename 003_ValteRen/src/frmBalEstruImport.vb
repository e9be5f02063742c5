' Lets the user copy balance structures, meaning header rows and their detail lines, from another
' accounting database (an .mdb file) into the current one. Choosing a file calls zExplorar, loads
' it through LaAnexa, and zCarregarDGV then lists its headers in the grid. btnAcceptar gives each
' selected header a new id after the current highest one and copies that header's detail rows
' under the new id. mCostos switches every query and write to the cost-structure tables. mConn is
' shared by grid loading, the import and form closing.
Imports System.Reflection

Public Class frmBalEstruImport
    ''' <summary>
    ''' Must be set before the grid is loaded or the import runs: it picks the tables read from the
    ''' annex and is passed to UltimId, Crear, CrearNouRegistre and Desar.
    ''' </summary>
    Public mCostos As Boolean

    ''' <summary>
    ''' Reused for two databases: the read-only annex in zCarregarDGV and the current accounting
    ''' during detail writes.
    ''' </summary>
    Dim mConn As New OleDb.OleDbConnection

    Dim mCapAdapt As OleDb.OleDbDataAdapter
    Dim mCapTable As DataTable

    Dim mPrimeraActivació As Boolean
    Dim mCapSel As String


    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        Try
            ' With no explicit selection, the focused row is marked selected, so a single
            ' highlighted structure still gets imported.
            If dgv.Rows.Count = 0 Then Exit Sub
            If dgv.SelectedRows.Count = 0 Then
                If IsNothing(dgv.CurrentRow) = False Then
                    dgv.CurrentRow.Selected = True
                End If
            End If

            Dim xDet As New clsGwEstruBalDet
            Dim xCap As New clsGwEstruBalCap

            ' New ids continue after the highest existing one: if it is 7, the first imported
            ' header gets 8 and the next 9. The id advances only when Crear succeeds.
            Dim xNovaEstruCap As Integer = xCap.UltimId(LaActual, mCostos, Nothing) + 1
            Dim xRegistresAfegits As Integer = 0

            Dim xConnAnexa As New OleDb.OleDbConnection

            Me.Cursor = Cursors.WaitCursor

            For Each xRow As DataGridViewRow In dgv.Rows
                If xRow.Selected Then
                    lblProcésEnCurs.Text = xRow.Cells("EstrCapId").Value & "  " & xRow.Cells("EstrCapDescripció").Value
                    lblProcésEnCurs.Refresh()

                    With xCap
                        .EstrCapId = xNovaEstruCap
                        .EstrCapDescripció = xRow.Cells("EstrCapDescripció").Value
                        If .Crear(LaActual, mCostos) Then
                            Dim xSqlDet As String
                            ' A fresh read-only annex connection is opened for each selected
                            ' header.
                            xConnAnexa = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
                            xConnAnexa.Open()
                            If mCostos Then
                                ' The cost columns are aliased to the non-cost names, so the copy
                                ' loop reads xReg("EstrDetLínia") and the other fields the same
                                ' way for both table sets.
                                xSqlDet = ("SELECT EstrDetCId      as EstrDetId, " &
                           " EstrDetCBalanç  as EstrDetBalanç, " &
                           " EstrDetCLínia   as EstrDetLínia, " &
                           " EstrDetCTipus   as EstrDetTipus, " &
                           " EstrDetCCompte  as EstrDetCompte, " &
                           " EstrDetCDescripció as EstrDetDescripció, " &
                           " EstrDetCImport  as EstrDetImport, " &
                           " EstrDetCFormat  as EstrDetFormat" &
                           " FROM EstruBalDetC" &
                           " WHERE EstrDetCBalanç = ?")
                            Else
                                xSqlDet = "Select * From EstruBalDet Where EstrDetBalanç=?"
                            End If

                            Dim xDetAdapt As New OleDb.OleDbDataAdapter(xSqlDet, xConnAnexa)
                            ' Details are matched by the header's id in the annex, not by the new
                            ' id.
                            xDetAdapt.SelectCommand.Parameters.AddWithValue("?", xRow.Cells("EstrCapId").Value)
                            Dim xDetTable As New DataTable

                            ' Fill loads all detail rows into memory, so the annex connection can
                            ' close before writing starts.
                            xDetAdapt.Fill(xDetTable)
                            xConnAnexa.Close()
                            xConnAnexa.Dispose()
                            xDetTable.Dispose()
                            xDetAdapt.Dispose()

                            ' One connection to the current accounting is passed to every
                            ' CrearNouRegistre and Desar call for this header.
                            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
                            mConn.Open()
                            For Each xReg As DataRow In xDetTable.Rows
                                ' Each copied detail line is attached to the newly created header
                                ' id.
                                xDet.EstrDetBalanç = xCap.EstrCapId

                                ' CrearNouRegistre returns the new row's id. A result of 0 skips
                                ' this detail line, and Desar is never called for it.
                                xDet.EstrDetId = xDet.CrearNouRegistre(LaActual, mCostos, mConn)

                                If xDet.EstrDetId <> 0 Then
                                    ' NullToZero and concatenation with "" turn DBNull fields into
                                    ' 0 or an empty string before assignment.
                                    xDet.EstrDetLínia = NullToZero(xReg("EstrDetLínia"))
                                    xDet.EstrDetTipus = xReg("EstrDetTipus") & ""
                                    xDet.EstrDetCompte = xReg("EstrDetCompte") & ""
                                    xDet.EstrDetDescripció = xReg("EstrDetDescripció") & ""
                                    xDet.EstrDetImport = NullToZero(xReg("EstrDetImport"))
                                    xDet.EstrDetFormat = xReg("EstrDetFormat") & ""
                                    xDet.Desar(LaActual, mCostos, mConn)

                                    lblProcésEnCurs.Text = xRow.Cells("EstrCapId").Value & "  " & xRow.Cells("EstrCapDescripció").Value & " /  " & xDet.EstrDetLínia & "  " & xDet.EstrDetTipus & "  " & xDet.EstrDetCompte
                                    lblProcésEnCurs.Refresh()
                                End If
                            Next
                            mConn.Close()
                            mConn.Dispose()

                            xNovaEstruCap += 1
                            ' Counts imported headers, not detail lines.
                            xRegistresAfegits += 1

                        End If

                    End With
                End If
            Next
            lblProcésEnCurs.Text = "--"
            Me.Cursor = Cursors.Default

            ' The form closes only when at least one structure was added. Otherwise it stays open
            ' without a message.
            If xRegistresAfegits > 0 Then
                Dim T As String

                ' Trad returns the text for the active language. The # placeholder is then
                ' replaced by the count, so 3 headers gives "... 3 noves estructures".
                T = Trad("S'han incorporat # noves estructures{ES}Han sido incorporadas # nuevas estructuras", "", False)

                T = Replace(T, "#", CStr(xRegistresAfegits))

                MsgBox(T, vbInformation)
                Me.Close()

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Shows the form and method name with the exception text; 48 is the exclamation
            ' message-box style.
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, 48)
        End Try

    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores position and size so me_Load can restore them next time.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            ' State 0 means Closed, so mConn is only closed if still open.
            If Not mConn.State = 0 Then
                mConn.Close()
                mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, 48)
        End Try
    End Sub

    Private Sub me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            ' Restores the geometry saved on closing. Top and left are passed a bound of three
            ' quarters of pbYmax/pbXmax; width and height are passed the minimum size and the full
            ' pbXmax/pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            ' For languages other than CA, each control whose Tag is set is translated. The search
            ' goes one level into controls whose name starts with "group".
            If pbIdiomaActual <> "CA" Then
                If Not Me.Tag = "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each ctl In Me.Controls
                    If Not ctl.tag = "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                    If LCase(Strings.Left(ctl.name, 5)) = "group" Then
                        For Each ctl2 In ctl.Controls
                            If Not ctl2.tag = "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                        Next
                    End If
                Next
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, 48)
        End Try
    End Sub

    Private Sub btnTriaComptabilitat_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaComptabilitat.Click
        Dim xCamí As String = ""
        ' zExplorar returns "" when cancelled, and txtAnexa shows that empty value before the
        ' early exit.
        xCamí = zExplorar(LaActual.Camí)
        txtAnexa.Text = xCamí
        If xCamí = "" Then Exit Sub
        ' The grid is filled only if the annex loads successfully.
        If LaAnexa.Carregar(xCamí, True, True, True, "") Then
            zCarregarDGV()
        End If
    End Sub
    Private Function zExplorar(ByVal xCamí As String) As String
        Dim xCarpeta As String = ""
        Try
            Dim ofd = OpenFileDialog1
            ofd.FileName = xCamí
            ofd.DefaultExt = "mdb"
            ' The starting folder is set only when there is no previous path to preselect.
            If xCamí = "" Then
                ofd.InitialDirectory = LaActual.CarpetaUbicació
            End If
            ofd.Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
            ofd.FilterIndex = 1
            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                xCarpeta = ofd.FileName
            End If
            ofd = Nothing
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & "Obrir .MDB" & fCR(1) & ex.Message, 48)
        End Try
        ' Returns the full path of the chosen file, or "" on cancel or error.
        Return xCarpeta
    End Function

    Private Sub zCarregarDGV()
        Try
            mConn = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            mConn.Open()

            If mCostos Then
                ' Aliases give the cost table the same column names as the regular one, so the
                ' grid setup below and the cell reads in btnAcceptar work unchanged.
                mCapSel = "Select EstrCapCId as EstrCapId, EstrCapCDescripció as EstrCapDescripció From EstruBalCapC Order by EstrCapCId"
            Else
                mCapSel = "Select * From EstruBalCap Order by EstrCapId"
            End If

            mCapAdapt = New OleDb.OleDbDataAdapter(mCapSel, mConn)
            mCapTable = New DataTable
            mCapAdapt.Fill(mCapTable)

            With dgv
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                ' Read-only, full-row selection lets btnAcceptar treat each selected grid row as
                ' one whole structure.
                .DataSource = mCapTable
                .RowHeadersWidth = 25
                .ColumnHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' Columns are looked up by name, so the regular table's Select * must return EstrCapId
            ' and EstrCapDescripció.
            With dgv.Columns("EstrCapId")
                .Width = 30
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With dgv.Columns("EstrCapDescripció")
                .Width = 200
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With


            mCapTable.Dispose()
            mCapAdapt.Dispose()

            mConn.Close() : mConn.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, 48)
        End Try
    End Sub

End Class
