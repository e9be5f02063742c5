' Lets the user create a new balance-structure header, either empty or with its detail lines
' copied from an existing structure picked in the grid. mCostos switches every query and class
' call to the cost-accounting tables, whose columns are aliased to the general names so the same
' grid and copy code serve both cases. Load proposes the next free number, Shown fills the grid,
' and Accept creates the header before copying the detail. The copy needs mClsEstruBalCap to
' already hold the new header's id.
Option Explicit On

Imports System.Reflection
Imports System.Data.OleDb
Public Class frmBalEstruAlta
    ''' <summary>
    ''' Must be set by the caller before the form loads, because Load, Shown, Accept and the copy
    ''' all read it to choose which tables to use.
    ''' </summary>
    Public mCostos As Boolean = False                                                                                   ' Indica si ha de gestionar la comptabilitat de costos
    ''' <summary>
    ''' Reopened by zCarregarDGV and zImportarDetall for each read, so it is closed at the end of
    ''' each routine and only closed again on form closing if still open.
    ''' </summary>
    Private mConn As New OleDbConnection
    Private mCapAdapt As OleDbDataAdapter
    Private mCapTable As DataTable
    Private mPrimeraActivació As Boolean
    Private mCapSel As String
    ''' <summary>
    ''' Holds the header being created; zImportarDetall reads its EstrCapId after Crear to link the
    ''' copied lines to it.
    ''' </summary>
    Private mClsEstruBalCap As New clsGwEstruBalCap

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        '--------------------------------------
        ' Crea l'estructura
        '--------------------------------------
        Dim vNumId As Integer

        ' Val turns text into a number, so "13" gives 13 and "abc" or an empty box gives 0, which
        ' counts as a missing number.
        vNumId = Val(txtEstrCapId.Text)
        If Len(txtEstrCapDescripció.Text) = 0 Or vNumId = 0 Then
            ' A missing description or number closes the form without saving anything.
            btnCancelar_Click(sender, e) : Exit Sub                                                                     ' Sortim si algun camp obligatori no està informat
        End If
        With mClsEstruBalCap
            ' After loading, EstrCapId stays 0 only when no header with this number exists, and
            ' only then is the new one created.
            .Carregar(LaActual, vNumId, mCostos)                                                                        ' Comprova que no existeix ja
            If .EstrCapId = 0 Then
                .EstrCapId = vNumId
                .EstrCapDescripció = txtEstrCapDescripció.Text
                .Crear(LaActual, mCostos)
                ' The header is created before the copy because the copied lines take its
                ' EstrCapId as their parent.
                If optImportar.Checked Then                                                                             ' Si ha de copiar el detall
                    zImportarDetall()
                End If
                Close()
            Else
                MsgBox(vNumId & ": " & Trad(3400.103, "Aquest número ja existeix", False) & "!!")
                ' Resetting to "0" makes a retry without a new number fail the validation above.
                txtEstrCapId.Text = "0" : txtEstrCapId.Focus()
            End If
        End With
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Only optBuida's event is handled, which works because checking or unchecking either option
    ''' button changes optBuida too. The grid is made active and white only when copying is chosen,
    ''' and greyed and headerless otherwise.
    ''' </summary>
    Private Sub optBuida_CheckedChanged(sender As Object, e As EventArgs) Handles optBuida.CheckedChanged
        dgv.GridColor = IIf(optImportar.Checked, Color.White, SystemColors.ControlDark)
        If optImportar.Checked Then
            dgv.Enabled = True
            dgv.GridColor = SystemColors.ControlDark
            dgv.ColumnHeadersVisible = True
            dgv.RowHeadersVisible = True
            dgv.DefaultCellStyle.BackColor = Color.White
        Else
            dgv.Enabled = False
            dgv.GridColor = Color.White
            dgv.ColumnHeadersVisible = False
            dgv.RowHeadersVisible = False
            dgv.DefaultCellStyle.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-----------------------
        ' Carrega predeterminada
        '-----------------------
        mPrimeraActivació = True
        ' Restores the placement saved under this form's Name by FormSettingsDesar when the form
        ' closes.
        Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
        Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
        Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
        Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

        ' Catalan is the design language, so text is translated only for other languages, using
        ' each control's Tag as the text key. Controls inside containers whose name starts with
        ' "group" are translated one level deep.
        If pbIdiomaActual <> "CA" Then                                                                                  ' Tradueix tot el formulari
            If Me.Tag <> "" Then Text = Trad(Me.Tag, Text, False)                                                       ' Tradueix el títol del Formulari
            For Each ctl In Me.Controls                                                                                 ' Tradueix els controls del formulari
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Strings.Left(ctl.name, 5)) = "group" Then
                    For Each subCtl In ctl.Controls
                        If subCtl.tag <> "" Then subCtl.text = Trad(subCtl.tag, subCtl.text, False)
                    Next
                End If
            Next
        End If

        ' For example, if UltimId returns 12, the box proposes 13.
        txtEstrCapId.Text = mClsEstruBalCap.UltimId(LaActual, mCostos, Nothing) + 1                                     ' Pròxim número lliure
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            FormSettingsDesar(Name, Left, Top, Width, Height)
            ' State is Closed (0) only when the connection is not open, so any other state counts
            ' as true and the connection is closed.
            If mConn.State Then
                mConn.Close() : mConn.Dispose()
            End If
        Catch ex As Exception
            MsgBox(Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '---------------------------------------------
        ' Fa les desviacions pel cas de Comptabilitat
        '----------------------------------------------
        Try
            ' The cost-accounting prefix is added here and not in Load, so it goes onto the title
            ' after Load has translated it.
            If mCostos Then
                Text = Trad(1036, "Comptabilitat de Costos", False) & ":  " & Text
            End If
            zCarregarDGV()
        Catch ex As Exception
            MsgBox(Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        mPrimeraActivació = False
    End Sub

    Private Sub zCarregarDGV()
        '-------------------------------------------
        ' Rutina per omplir el datagridview
        '-------------------------------------------
        Try
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)                                                ' Obre la connexió per agafar les taules d'estructures
            mConn.Open()
            If mCostos Then
                ' The aliases give the cost table the same column names as the general table,
                ' which the column settings below and the copy routine look up by name.
                mCapSel = "Select EstrCapCId as EstrCapId, EstrCapCDescripció as EstrCapDescripció From EstruBalCapC Order by EstrCapCId"
            Else
                mCapSel = "Select * From EstruBalCap Order by EstrCapId"
            End If
            mCapAdapt = New OleDbDataAdapter(mCapSel, mConn)
            mCapTable = New DataTable
            mCapAdapt.Fill(mCapTable)
            With dgv
                ' The grid only selects a source structure, so editing, adding and deleting rows
                ' are turned off.
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .DataSource = mCapTable
                .RowHeadersWidth = 25
                .ColumnHeadersVisible = False
            End With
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
            mConn.Close()
            mConn.Dispose()
        Catch ex As Exception
            MsgBox(Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub zImportarDetall()
        '------------------------------------------
        '   Importa els registres del detall
        '------------------------------------------
        Try
            ' With no selected row nothing is copied, and the header already created by Accept
            ' stays empty.
            If IsNothing(dgv.CurrentRow) Then Exit Sub
            Dim vClsDet As New clsGwEstruBalDet
            Dim vAdapt As OleDbDataAdapter
            Dim vTable As DataTable
            Dim SQL As String

            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)                                                ' Obre la connexió per agafar les taules d'estructures
            mConn.Open()
            If mCostos Then
                ' As for the headers, the aliases let the loop below read the same column names
                ' from either detail table.
                SQL = "SELECT EstrDetCId      as EstrDetId, " &
                      " EstrDetCBalanç  as EstrDetBalanç, " &
                      " EstrDetCLínia   as EstrDetLínia, " &
                      " EstrDetCTipus   as EstrDetTipus, " &
                      " EstrDetCCompte  as EstrDetCompte, " &
                      " EstrDetCDescripció as EstrDetDescripció, " &
                      " EstrDetCImport  as EstrDetImport, " &
                      " EstrDetCFormat  as EstrDetFormat " &
                      "FROM EstruBalDetC WHERE EstrDetCBalanç = ?"
            Else
                SQL = "Select * From EstruBalDet Where EstrDetBalanç=?"
            End If

            vAdapt = New OleDbDataAdapter(SQL, mConn)
            ' OleDb binds parameters by position, so this value fills the single "?" with the
            ' number of the structure selected in the grid.
            vAdapt.SelectCommand.Parameters.AddWithValue("?", dgv.CurrentRow.Cells("EstrCapId").Value)
            vTable = New DataTable
            vAdapt.Fill(vTable)
            mConn.Close()
            mConn.Dispose()
            vTable.Dispose()
            vAdapt.Dispose()

            ' The rows are read after the connection is closed, since Fill has already loaded them
            ' into the table.
            For Each row As DataRow In vTable.Rows
                With vClsDet
                    .EstrDetBalanç = mClsEstruBalCap.EstrCapId
                    ' Each copy gets a new record id from CrearNouRegistre, and a returned 0 makes
                    ' the row be skipped. The same object is reused for every row, but each field
                    ' is set again before Desar.
                    .EstrDetId = .CrearNouRegistre(LaActual, mCostos, Nothing)
                    If .EstrDetId Then
                        ' NullToZero covers numeric columns that may be null, and appending ""
                        ' turns a null text field into an empty string.
                        .EstrDetLínia = NullToZero(row("EstrDetLínia"))
                        .EstrDetTipus = row("EstrDetTipus") & ""
                        .EstrDetCompte = row("EstrDetCompte") & ""
                        .EstrDetDescripció = row("EstrDetDescripció") & ""
                        .EstrDetImport = NullToZero(row("EstrDetImport"))
                        .EstrDetFormat = row("EstrDetFormat") & ""
                        .Desar(LaActual, mCostos, Nothing)
                    End If
                End With
            Next

        Catch ex As Exception
            MsgBox(Name & " " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
