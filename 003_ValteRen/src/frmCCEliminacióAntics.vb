' Deletes records dated before a user-chosen cutoff from several tables, one ticked group at a
' time. btnAcceptar_Click asks for confirmation and then calls the selected zEliminar routines in
' a fixed order. Each routine reuses the shared mConn: it sets the connection string, opens the
' connection, runs its SQL and closes it again before returning. The simple routines issue one
' bulk Delete, while the discount, cheque and invoice routines first read candidate ids and then
' delete them row by row, keeping any that other rows still depend on. Each routine catches its
' own errors, so a failure in one group does not stop the later groups.
Imports System.Data.OleDb
Public Class frmCCEliminacióAntics

#Region "Declaracions"
    ''' <summary>
    ''' Shared by every deletion routine. It must be closed when a routine ends, because the next
    ''' routine assigns ConnectionString, which an open OleDbConnection rejects.
    ''' </summary>
    Private mConn As New OleDbConnection

    Private mCommand As OleDbCommand
    ''' <summary>
    ''' Cutoff taken from the date picker with the time part dropped; every query keeps only rows
    ''' strictly earlier than this day.
    ''' </summary>
    Private mDataEliminació As Date
    Private mSql As String = ""
    ''' <summary>
    ''' Rows affected by the current routine, reset or overwritten per routine and copied into that
    ''' routine's result label.
    ''' </summary>
    Private mQuants As Long = 0
    Private mMsg As String = ""
#End Region

    ''' <summary>
    ''' Stores the window bounds for the next Load, then releases the connection if a routine left
    ''' it open.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
            End If
            mConn.Dispose()
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Top and Left pass three quarters of pbYmax and pbXmax, while Width and Height pass
            ' the full values together with the current and minimum sizes.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Only direct children of the form are visited, and controls with an empty Tag keep
            ' their designer text.
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then
                    ctl.text = Trad(ctl.tag, ctl.text, False)
                End If
            Next
            
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Try
            mDataEliminació = dtpDataEliminació.Value.Date

            ' The # placeholder is replaced by the cutoff date, converted to text with the current
            ' culture's formatting.
            mMsg = Trad("Segur que voleu eliminar els elements seleccionats anteriors a #  ?{ES}Seguro que desea eliminar los elementos seleccionados anteriores a # ?", "", False)
            mMsg = Replace(mMsg, "#", mDataEliminació)

            ' 6 is the Yes result. The No button is the default, so pressing Enter cancels without
            ' deleting anything.
            If MsgBox(mMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> 6 Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Both buttons are hidden so the run cannot be started twice or cancelled midway. The
            ' form is closed afterwards, so they are never shown again.
            btnAcceptar.Visible = False
            btnCancelar.Visible = False

            ' The order matters for cheques: zEliminarXecs keeps a cheque while any ccCobrCap row
            ' refers to it, so deleting those headers first can free more cheques in the same run.
            If chkCobraments.Checked Then zEliminarCobraments()
            If chkRemeses.Checked Then zEliminarRemeses()
            If chkDescomptes.Checked Then zEliminarDescomptes()

            If chkIngressos.Checked Then zEliminarIngressos()
            If chkXecs.Checked Then zEliminarXecs()
            If chkCartera.Checked Then zEliminarCartera()

            Me.Cursor = Cursors.Default
            MsgBox(Trad(201, "Procés finalitzat", False))
            Me.Close()
        Catch ex As Exception
            MsgBox(Me.Name & "_btnAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#Region "Eliminació"

    Private Sub zEliminarCobraments()
        Try
            lblProgrés.Text = chkCobraments.Text
            lblProgrés.Visible = True

            ' A single statement removes every matching header, and ExecuteNonQuery returns how
            ' many went.
            mSql = "Delete From ccCobrCap Where CobrCapAscIdCap<>0 And CobrCapData < " & aSqlDate(mDataEliminació, True)

            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()

            mCommand = New OleDbCommand(mSql, mConn)
            mQuants = mCommand.ExecuteNonQuery()
            mConn.Close()

            lblProgrés.Visible = False
            lblCob.Visible = True
            lblCob.Text = mQuants
            lblCob.Refresh()

        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarCobraments" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub zEliminarRemeses()
        Try
            lblProgrés.Text = chkRemeses.Text
            lblProgrés.Visible = True

            ' Same pattern as zEliminarCobraments, applied to ccRemCap.
            mSql = "Delete From ccRemCap Where RemCapAscIdCap<>0 And RemCapData < " & aSqlDate(mDataEliminació, True)

            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()

            mCommand = New OleDbCommand(mSql, mConn)
            mQuants = mCommand.ExecuteNonQuery()
            mConn.Close()

            lblProgrés.Visible = False
            lblRem.Visible = True
            lblRem.Text = mQuants
            lblRem.Refresh()

        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarRemeses" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zEliminarDescomptes()
        '   Eliminem les capçaleres anteriors a la data d'eliminació
        '   que no tinguin efectes pendents
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Dim da1 As New OleDbDataAdapter
        Dim dt1 As DataTable
        Dim rowsPendents() As DataRow
        Dim cmd As OleDbCommand

        Try
            lblProgrés.Text = chkDescomptes.Text
            lblProgrés.Visible = True

            ' Candidates are every header before the cutoff with a nonzero DescCapAscIdCap.
            mSql = "Select * From ccDescCap Where DescCapAscIdCap <> 0 And DescCapData < " & aSqlDate(mDataEliminació, True)

            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()

            da = New OleDbDataAdapter(mSql, mConn)
            dt = New DataTable
            da.Fill(dt)

            ' Blockers are the ids of those same headers that still have a detail whose effect's
            ' situation is neither C nor Z. Appending '' turns a null CarSituació into an empty
            ' string, so an effect with no situation counts as pending and keeps its header.
            mSql = "SELECT ccDescCap." & _
                    "DescCapId From (ccDescCap INNER JOIN ccDescDet ON ccDescCap." & _
                    "DescCapId = ccDescDet.DescDetRemesa) INNER JOIN ccCartera ON ccDescDet.DescDetEfecte = ccCartera.CarId " & _
                    "Where ccDescCap.DescCapData < " & aSqlDate(mDataEliminació, True) & " " & _
                    " And ccDescCap.DescCapAscIdCap <> 0  " & _
                    " And uCase(ccCartera.CarSituació & '') <>'C' " & _
                    " And uCase(ccCartera.CarSituació & '') <>'Z'"
            da1 = New OleDbDataAdapter(mSql, mConn)
            dt1 = New DataTable
            da1.Fill(dt1)

            mQuants = 0
            lblDes.Visible = True
            lblDes.Text = mQuants
            ' For example, if header 15 has two effects, one in situation C and one with a null
            ' situation, dt1 holds a row with DescCapId 15 and header 15 is kept; if both are C or
            ' Z, it is deleted. A header may appear several times in dt1, once per pending effect,
            ' which makes no difference to the zero-count check.
            For Each rowDescCap As DataRow In dt.Rows
                '  Seleccionar els efectes pendents del descompte
                rowsPendents = dt1.Select("DescCapId=" & rowDescCap("DescCapId"))

                ' esborrar-lo si no en hi ha cap
                If rowsPendents.Count = 0 Then
                    ' Deletes run on the connection still open from the fills. The label is
                    ' refreshed each time so progress shows while the loop blocks the UI thread.
                    cmd = New OleDbCommand("Delete From ccDescCap" & " Where DescCapId = " & rowDescCap("DescCapId"), mConn)
                    mQuants += cmd.ExecuteNonQuery()
                    lblDes.Text = mQuants
                    lblDes.Refresh()

                End If
            Next
            lblDes.Refresh()
            dt.Dispose()
            da.Dispose()
            dt1.Dispose()
            da1.Dispose()
            mConn.Close()
            lblProgrés.Visible = False
        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarDescomptes" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zEliminarIngressos()
        Try
            lblProgrés.Text = chkIngressos.Text
            lblProgrés.Visible = True

            ' Same pattern as zEliminarCobraments, applied to ccIngrCap.
            mSql = "Delete From ccIngrCap Where IngrCapAscIdCap<>0 And IngrCapData < " & aSqlDate(mDataEliminació, True)

            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()

            mCommand = New OleDbCommand(mSql, mConn)
            mQuants = mCommand.ExecuteNonQuery()
            mConn.Close()

            lblProgrés.Visible = False
            lblIng.Visible = True
            lblIng.Text = mQuants
            lblIng.Refresh()

        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarIngressos" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zEliminarXecs()
        '   Cal eliminar els cobrats si ja no es troben en cap detall

        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Dim cmd As OleDbCommand

        Try
            lblProgrés.Text = chkXecs.Text
            lblProgrés.Visible = True

            ' Keeps cheques in situation C whose situation date is before the cutoff and that no
            ' ccIngrDet or ccCobrCap row references. Because only unmatched rows survive the Is
            ' Null tests, each cheque appears at most once.
            mSql = "Select ccXecs.XecId FROM (ccXecs LEFT JOIN ccIngrDet ON ccXecs.XecId = ccIngrDet.IngrDetXec) LEFT JOIN ccCobrCap ON ccXecs.XecId = ccCobrCap.CobrCapXec " & _
                   "WHERE ccXecs.XecSituació = 'C' AND ccXecs.XecDataSituació < " & aSqlDate(mDataEliminació, True) & " AND ccIngrDet.IngrDetId Is Null AND ccCobrCap.CobrCapId Is Null"

            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()

            da = New OleDbDataAdapter(mSql, mConn)
            dt = New DataTable
            da.Fill(dt)

            mQuants = 0
            lblXec.Visible = True
            lblXec.Text = mQuants
            For Each rowXec As DataRow In dt.Rows
                ' Each cheque is deleted by id in its own statement, adding its affected count to
                ' the running total.
                cmd = New OleDbCommand("Delete From ccXecs" & " Where XecId = " & rowXec("XecId"), mConn)
                mQuants += cmd.ExecuteNonQuery()
                lblXec.Text = mQuants
                lblXec.Refresh()
            Next
            lblXec.Refresh()
            dt.Dispose()
            da.Dispose()
            mConn.Close()
            lblProgrés.Visible = False
        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarXecs" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zEliminarCartera()
        '   Eliminem les factures anteriors a la data d'eliminació
        '   sense efectes pendents ni efectes amb situació posterior o igual a la data d'eliminació
        Dim da As New OleDbDataAdapter
        Dim dt As New DataTable
        Dim da1 As New OleDbDataAdapter
        Dim dt1 As New DataTable
        Dim rowsEfectes() As DataRow
        Dim cmd As OleDbCommand
        Try
            ' Candidates are every invoice dated before the cutoff, whatever its effects.
            mSql = "Select FacId From ccFactures Where FacData < " & aSqlDate(mDataEliminació, True)
            lblProgrés.Text = chkCartera.Text
            lblProgrés.Visible = True
            mConn.ConnectionString = LaActual.CadenaConnexió
            mConn.Open()
            da = New OleDbDataAdapter(mSql, mConn)
            dt = New DataTable
            da.Fill(dt)

            ' Blockers are effects of those invoices that are not in situation C, Z or @, or that
            ' are but reached it on or after the cutoff. With a cutoff of 1 March, an effect in C
            ' since 5 March holds its invoice, while one in C since 20 February does not. No '' is
            ' appended here, so an effect with a null CarSituació satisfies neither branch and
            ' does not hold its invoice.
            mSql = "SELECT FacId, FacData, CarFactura, CarSituació, CarDataSituació " & _
                   " FROM ccFactures INNER JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura" & _
                   " WHERE FacData < " & aSqlDate(mDataEliminació, True) & "  " & _
                    " And ( " & _
                     " (CarSituació <> 'C' And CarSituació <> 'Z' And CarSituació <> '@') " & _
                      " Or ((CarSituació  = 'C' Or CarSituació  = 'Z'  Or  CarSituació = '@') And CarDataSituació >= " & aSqlDate(mDataEliminació, True) & "))"

            da1 = New OleDbDataAdapter(mSql, mConn)
            dt1 = New DataTable
            da1.Fill(dt1)

            mQuants = 0
            lblCar.Visible = True
            lblCar.Text = mQuants
            ' An invoice with no effects at all has no row in dt1 and is therefore deleted.
            For Each rowFac As DataRow In dt.Rows
                'Buscar els efectes de la factura que la retenen
                rowsEfectes = dt1.Select("CarFactura=" & rowFac("FacId"))

                'esborrar-la si no en hi ha cap
                If rowsEfectes.Count = 0 Then
                    cmd = New OleDbCommand("Delete From ccFactures" & " Where FacId = " & rowFac("FacId"), mConn)
                    mQuants += cmd.ExecuteNonQuery()
                    lblCar.Text = mQuants
                    lblCar.Refresh()
                End If
            Next
            lblDes.Refresh()
            dt.Dispose()
            da.Dispose()

            dt1.Dispose()
            da1.Dispose()

            mConn.Close()
            lblProgrés.Visible = False

        Catch ex As Exception
            mConn.Close()
            MsgBox(Me.Name & "_zEliminarCartera" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Leaves without touching the database, since the routines start only after confirmation in
    ''' btnAcceptar_Click.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        MsgBox(Trad(3.002, "Procés cancelat.", False))
        Me.Close()
    End Sub

End Class
