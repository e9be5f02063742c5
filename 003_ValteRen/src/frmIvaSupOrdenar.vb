''' <summary>
''' Lets the user renumber IvaSup records whose IvSNúmero lies in a range, assigning consecutive
''' numbers in order of the linked entry's date, entry number and line. The caller sets mA and mZ
''' before the form loads, and Load copies them into the two text boxes. Accept first scans the
''' range read-only and stops if any record is locked or dated on or before the company lock date.
''' It then rereads the range in order, asks for confirmation, and loads and saves each record
''' through clsGwIvaSup on a writable connection. Window position and size are restored in Load and
''' stored in FormClosing.
''' </summary>
Public Class frmIvaSupOrdenar
    ''' <summary>
    ''' Set True in Load and cleared on the first Activated event.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Lower and upper bounds of the IvSNúmero range, copied into txtNúmeroA and txtNúmeroZ during
    ''' Load, so they must be set before the form is shown.
    ''' </summary>
    Public mA As Long
    Public mZ As Long
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmIvaSupOrdenar_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmIvaSupOrdenar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the window geometry under the form name, which the FormSetting calls in Load
            ' read back.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmIvaSupOrdenar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Enter is swallowed and replaced by Tab, so pressing Enter moves focus to the next
            ' control.
            Case Is = Chr(Keys.Enter)
                e.Handled = True
                SendKeys.Send("{TAB}")
        End Select
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmIvaSupOrdenar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mCtl As Object

        mPrimeraActivació = True
        Try
            Me.Top = FormSettingTop(Me.Name, 150%, 100%, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 150%, 100%, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Translates each control that has a non-empty Tag, and goes one level into controls
            ' whose name starts with "grp" (any case); deeper nesting is not translated.
            For Each mCtl In Me.Controls
                If mCtl.tag <> "" Then mCtl.text = Trad(mCtl.tag, mCtl.text, False)
                If LCase(Strings.Left(mCtl.name, 3)) = "grp" Then
                    For Each subCtl As Object In mCtl.Controls
                        If subCtl.tag <> "" Then subCtl.text = Trad(subCtl.tag, subCtl.text, False)
                    Next
                End If
            Next

            ToolStripBarraProgrés.Visible = False

            txtNúmeroA.Text = mA
            txtNúmeroZ.Text = mZ

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub txtNúmeroA_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.GotFocus
        txtNúmeroA.SelectAll()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub txtNúmeroA_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.LostFocus
        ' CLng rounds any fraction to a whole number and raises an exception on text it cannot
        ' convert.
        txtNúmeroA.Text = CLng(PuntToComa(txtNúmeroA.Text, True))
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub txtNúmeroZ_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.GotFocus
        txtNúmeroZ.SelectAll()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.LostFocus
        txtNúmeroZ.Text = CLng(PuntToComa(txtNúmeroZ.Text, True))
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Dim SQL As String, mMissatge As String
        ' This read-only connection serves both queries; the updates go through mCnn, opened later
        ' with CadenaConnexió.
        Dim Cnn As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        Dim Adp As OleDb.OleDbDataAdapter = Nothing
        Dim Dtb As New DataTable
        Dim Dwr As DataRow

        Dim mProgrés As Integer
        Dim mNumerador As Long
        Dim miva2 As Long
        Dim mCnn As OleDb.OleDbConnection = Nothing

        Try
            Cnn.Open()
            ' RIGHT JOIN keeps every IvaSup row in the range even without a linked entry line, so
            ' AsCData can be DBNull, which the lock test checks for.
            SQL = "SELECT IvaSup.IvSNúmero, IvaSup.IvSBloquejat, AssentCap.AsCData FROM AssentCap RIGHT JOIN (IvaSup LEFT JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where IvSNúmero >= ? and IvSNúmero <= ?"
            Adp = New OleDb.OleDbDataAdapter(SQL, Cnn)
            Adp.SelectCommand.Parameters.AddWithValue("@A", CLng(txtNúmeroA.Text))
            Adp.SelectCommand.Parameters.AddWithValue("@Z", CLng(txtNúmeroZ.Text))
            Adp.Fill(Dtb)
            mProgrés = 0
            miva2 = 0
            If Dtb.Rows.Count > 0 Then
                ToolStripBarraProgrés.BackColor = Color.Azure
                ToolStripBarraProgrés.Text = StrDup(10, "·")
                ToolStripBarraProgrés.Visible = True
                For Each Dwr In Dtb.Rows
                    ' A record blocks the whole run if its own flag is set, or if a lock date is
                    ' configured (not pbDataBuida) and its entry date is on or before that date;
                    ' nothing has been changed yet when this exits.
                    If Dwr.Item("IvSBloquejat") _
                        OrElse (LaActual.DataBloqueig <> pbDataBuida _
                                  AndAlso Not IsDBNull(Dwr.Item("AscData")) _
                                  AndAlso Dwr.Item("AscData") <= LaActual.DataBloqueig) Then
                        mMissatge = Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                        Dtb.Dispose()
                        Adp.Dispose()
                        Cnn.Close()
                        Cnn.Dispose()
                        Exit Sub
                    End If
                    miva2 = miva2 + 1
                    ' Worked example with 4 rows: after the first row miva2 = 1, giving
                    ' Int(10*2/4) = 5 blocks; after the last row Int(10*5/4) = 12.
                    mProgrés = CInt(Int(10 * (miva2 + 1) / Dtb.Rows.Count))

                    ' Left(...,10) keeps the bar at ten characters, cutting surplus blocks such as
                    ' the 12 above, and dots fill the rest.
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(mProgrés, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = miva2 & " / " & Dtb.Rows.Count
                    StatusStrip1.Refresh()

                Next
            Else
                mMissatge = Trad(1730.001, "No hi ha registres entre aquests límits.", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                Dtb.Dispose()
                Adp.Dispose()
                Cnn.Close()
                Cnn.Dispose()
                Exit Sub
            End If

            ' Same range, now sorted by entry date, entry number and line; this row order is the
            ' order in which new numbers are handed out.
            SQL = "SELECT IvaSup.IvSId, IvaSup.IvSNúmero, AssentDet.AsDLínia, AssentCap.AsCData FROM (IvaSup LEFT JOIN (AssentCap RIGHT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi Where IvSNúmero >= ? And IvSNúmero <= ?"
            SQL = SQL & " Order by AsCData, AsCNúmero, AsDLínia"

            Adp = New OleDb.OleDbDataAdapter(SQL, Cnn)
            Adp.SelectCommand.Parameters.AddWithValue("@A", CLng(txtNúmeroA.Text))
            Adp.SelectCommand.Parameters.AddWithValue("@Z", CLng(txtNúmeroZ.Text))
            Dtb = New DataTable
            Adp.Fill(Dtb)

            mNumerador = CLng(txtNúmeroA.Text)
            ' Numbering starts at the lower bound but never below 1; a lower bound of 0 starts at
            ' 1.
            mNumerador = Math.Max(1, mNumerador)

            Dim mIvaSup As New clsGwIvaSup
            mCnn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mCnn.Open()

            ' The "#" placeholders receive the row count and the first number; "@" below receives
            ' the last one, first + count - 1, so 5 rows from 10 run to 14.
            mMissatge = Replace(Trad(1730.002, "Heu seleccionat # registres.", False), "#", Dtb.Rows.Count) & fCR(1) & Replace(Trad(1730.003, "Es renumeraran consecutivament del # fins al @.", False), "#", mNumerador)
            mMissatge = Replace(mMissatge, "@", (mNumerador + CLng(Dtb.Rows.Count) - 1))
            miva2 = 0
            If MsgBox(mMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Each Dwr In Dtb.Rows
                    Me.Cursor = Cursors.WaitCursor
                    ' Each record is reloaded by IvSId on the writable connection and saved only
                    ' when its number differs, so records already in place are not rewritten.
                    Call mIvaSup.Carregar(LaActual, CStr(Dwr.Item("IvSId")), mCnn)
                    If mIvaSup.IvSNúmero = mNumerador Then
                    Else
                        mIvaSup.IvSNúmero = mNumerador
                        Call mIvaSup.Desar(LaActual, mCnn)
                    End If
                    ' The counter advances for every row, whether or not it was saved.
                    mNumerador = mNumerador + 1

                    miva2 = miva2 + 1
                    ' Same progress formula as the scan above.
                    mProgrés = CInt(Int(10 * (miva2 + 1) / Dtb.Rows.Count))
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(mProgrés, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = miva2 & " / " & Dtb.Rows.Count
                    StatusStrip1.Refresh()

                Next
                mCnn.Close()
                mCnn.Dispose()
                Me.Cursor = Cursors.Default
                MsgBox(Trad(23.002, "Ordenació finalitzada", False))
            Else
                mCnn.Close()
                mCnn.Dispose()
            End If

            Dtb.Dispose()
            Adp.Dispose()
            Cnn.Close()
            Cnn.Dispose()
            ' The form closes after the renumbering completes and also when the user declines the
            ' confirmation.
            Me.Close()
        Finally
            ' The Finally block also runs after the early Exit Sub paths and after an exception;
            ' with no Catch, the exception then reaches the caller. Me.Close may already have
            ' disposed the form, hence the IsDisposed guard, and the repeated Dispose calls
            ' release whatever the earlier exits left open.
            If Not Me.IsDisposed Then Me.Cursor = Cursors.Default
            If mCnn IsNot Nothing Then mCnn.Dispose()
            If Adp IsNot Nothing Then Adp.Dispose()
            Dtb.Dispose()
            Cnn.Dispose()
        End Try
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
