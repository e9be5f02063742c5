Imports System.Data.OleDb

Public Class frmRetenIRPFOrdenar

    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Public lower and upper retention numbers of the range; they must be assigned before the form
    ''' loads, because Load copies them into the two text boxes.
    ''' </summary>
    Public mA As Long
    Public mZ As Long

    Private Sub frmRetenIRPFOrdenar_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub

    Private Sub frmRetenIRPFOrdenar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the position and size under the form's name, which is the same key that Load
            ' uses to restore them on the next opening.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmRetenIRPFOrdenar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Turns Enter into Tab so that the user moves to the next field. Setting Handled stops the
        ' Enter key from being processed any further.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmRetenIRPFOrdenar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            ' Restores the geometry saved in FormClosing, keyed by Me.Name, using the other
            ' arguments as fallback and bound values.
            Me.Top = FormSettingTop(Me.Name, 150, 100, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 150, 100, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Translates the captions of top-level controls that have a non-empty Tag. Inside
            ' controls whose name starts with "grp" (any case) it goes exactly one level deeper,
            ' so controls nested further in keep their text.
            For Each x In Me.Controls
                If x.tag <> "" Then x.text = Trad(x.tag, x.text, False)
                If LCase(Strings.Left(x.name, 3)) = "grp" Then
                    For Each y In x.Controls
                        If y.tag <> "" Then y.text = Trad(y.tag, y.text, False)
                    Next
                End If
            Next

            ToolStripBarraProgrés.Visible = False

            ' The range passed in by mA and mZ becomes the initial range the user sees.
            txtNúmeroA.Text = mA
            txtNúmeroZ.Text = mZ
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub txtNúmeroA_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.GotFocus
        txtNúmeroA.SelectAll()
    End Sub

    Private Sub txtNúmeroA_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroA.LostFocus
        ' Non-numeric text is left unchanged. Numeric text is rewritten as a whole number, and
        ' CLng rounds any fraction to the nearest integer, taking the even one on .5.
        If IsNumeric(PuntToComa(txtNúmeroA.Text, True)) Then txtNúmeroA.Text = CLng(PuntToComa(txtNúmeroA.Text, True))
    End Sub

    Private Sub txtNúmeroZ_GotFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.GotFocus
        txtNúmeroZ.SelectAll()
    End Sub

    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As EventArgs) Handles txtNúmeroZ.LostFocus
        If IsNumeric(PuntToComa(txtNúmeroZ.Text, True)) Then txtNúmeroZ.Text = CLng(PuntToComa(txtNúmeroZ.Text, True))
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        Dim mCad As String
        Dim MConn As OleDbConnection = Nothing
        Dim mConnAct As OleDbConnection = Nothing
        Try
            ' The read-only connection serves both queries. Writes go through the separate
            ' connection opened later.
            MConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            Dim MRs As OleDbDataAdapter
            Dim MTaula As DataTable
            MConn.Open()
            ' First pass over the range: each retention with its blocked flag and the date of its
            ' linked entry header. The outer joins keep retentions that have no linked entry,
            ' which then get a null AsCData.
            mCad = "SELECT RetenIRPF.RetNúmero, RetenIRPF.RetBloquejat, AssentCap.AsCData " &
                   "FROM AssentCap RIGHT JOIN (RetenIRPF LEFT JOIN AssentDet ON RetenIRPF.RetAsdIdDet = AssentDet.AsdIdDet) ON AssentCap.AscIdCap = AssentDet.AsdIdCap " &
                   "Where RetNúmero >= " & CLng(txtNúmeroA.Text) & " and RetNúmero <= " & CLng(txtNúmeroZ.Text)
            MRs = New OleDbDataAdapter(mCad, MConn)
            MTaula = New DataTable
            MRs.Fill(MTaula)

            Dim MRegistre As Long = 0
            Dim MPercentatge As Integer = 0

            If MTaula.Rows.Count > 0 Then
                ToolStripBarraProgrés.BackColor = Color.Azure
                ToolStripBarraProgrés.Text = StrDup(10, "·")
                ToolStripBarraProgrés.Visible = True

                For Each mRow As DataRow In MTaula.Rows
                    ' Any blocked row aborts the whole run before anything is renumbered. A row
                    ' also aborts it when a lock date is set and its entry date is on or before
                    ' that date. Rows with no entry date only fail on the flag.
                    If mRow.Item("RetBloquejat") OrElse (LaActual.DataBloqueig <> pbDataBuida AndAlso Not IsDBNull(mRow.Item("AscData")) AndAlso mRow.Item("AscData") <= LaActual.DataBloqueig) Then
                        mCad = Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(mCad, MsgBoxStyle.Exclamation)
                        MTaula.Dispose()
                        MRs.Dispose()
                        MConn.Close()
                        MConn.Dispose()
                        Exit Sub
                    End If

                    MRegistre += 1
                    ' Ten-cell text progress bar; for example, with 3 of 8 rows done, 30 \ 8 = 3
                    ' filled cells, padded with dots and cut to 10 characters.
                    MPercentatge = (10 * MRegistre) \ MTaula.Rows.Count
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(MPercentatge, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = MRegistre & " / " & MTaula.Rows.Count
                    StatusStrip1.Refresh()
                Next
            Else
                ' An empty range stops the process with a message and closes the connection.
                mCad = Trad(1730.001, "No hi ha registres entre aquests límits.", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                MsgBox(mCad, MsgBoxStyle.Exclamation)
                MTaula.Dispose()
                MRs.Dispose()
                MConn.Close()
                MConn.Dispose()
                Exit Sub
            End If

            ' Second query, sorted by entry date, entry number and entry line, so the new
            ' consecutive numbers follow accounting order rather than the old numbering.
            mCad = "SELECT RetenIRPF.RetId, RetenIRPF.RetNúmero, AssentDet.AsDLínia, AssentCap.AsCData " &
                   "FROM (RetenIRPF LEFT JOIN (AssentCap RIGHT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) ON RetenIRPF.RetAsdIdDet = AssentDet.AsdIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi " &
                   "Where RetNúmero >= " & CLng(txtNúmeroA.Text) & " and RetNúmero <= " & CLng(txtNúmeroZ.Text) & " Order by AsCData, AsCNúmero, AsDLínia"
            MRs = New OleDbDataAdapter(mCad, MConn)
            MTaula = New DataTable
            MRs.Fill(MTaula)

            Dim MNúmero As Long
            ' Numbering starts at the lower bound, raised to 1 if it is lower; for example, a
            ' lower bound of 0 gives 1, 2, 3…
            MNúmero = CLng(txtNúmeroA.Text)
            MNúmero = Math.Max(1, MNúmero)

            Dim mRet As New clsGWRetenIRPF
            ' The full connection is used for loading and saving each retention, while MConn stays
            ' open for reading.
            mConnAct = New OleDbConnection(LaActual.CadenaConnexió)
            mConnAct.Open()

            mCad = Replace(Trad(1730.002, "Heu seleccionat # registres.", False), "#", MTaula.Rows.Count) & fCR(1)
            mCad += Replace(Trad(1730.003, "Es renumeraran consecutivament del # fins al @.", False), "#", MNúmero)
            ' With 5 rows starting at 10, the prompt reads "from 10 to 14", because the last
            ' number is start + count − 1.
            mCad = Replace(mCad, "@", MNúmero + MTaula.Rows.Count - 1)

            MRegistre = 0
            If MsgBox(mCad, MsgBoxStyle.YesNo) = vbYes Then

                For Each mRow As DataRow In MTaula.Rows
                    Cursor = Cursors.WaitCursor

                    ' Each row is reloaded by RetId through clsGWRetenIRPF, in the order given by
                    ' the sorted query.
                    mRet.Carregar(LaActual, mRow.Item("RetId"), mConnAct)

                    ' Only retentions whose number actually changes are saved, so rows already in
                    ' place cost no write.
                    If mRet.RetNúmero <> MNúmero Then
                        mRet.RetNúmero = MNúmero
                        mRet.Desar(LaActual, mConnAct)
                    End If

                    MNúmero += 1

                    MRegistre += 1
                    MPercentatge = (10 * MRegistre) \ MTaula.Rows.Count
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(MPercentatge, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = MRegistre & " / " & MTaula.Rows.Count
                    StatusStrip1.Refresh()
                Next

                mConnAct.Close()
                mConnAct.Dispose()

                Cursor = Cursors.Default
                MsgBox(Trad(23.002, "Ordenació finalitzada", False), MsgBoxStyle.OkOnly)

            End If

            ' This point is reached whether or not the user confirmed, so the form closes in both
            ' cases.
            MTaula.Dispose()
            MRs.Dispose()
            MConn.Close()
            MConn.Dispose()

            Close()

        Catch ex As Exception
            MsgBox(Me.Name & "_btnAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Also runs after an exception part-way through the loop. Rows already saved keep
            ' their new numbers, because each one was written individually.
            If mConnAct IsNot Nothing Then mConnAct.Dispose()
            If MConn IsNot Nothing Then MConn.Dispose()
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Closing without renumbering still runs FormClosing, which saves the form geometry.
        Close()
    End Sub
End Class
