''' <summary>
''' Renumbers donation records whose number lies in a range A..Z that the user enters, giving them
''' consecutive numbers in the order of their linked accounting entry. Load restores the saved
''' geometry, translates captions and shows mA and mZ. Accept runs in two passes over a read-only
''' connection. The first pass aborts if no row is in range or any row's entry date is on or before
''' the lock date. The second pass, after confirmation, loads each record through clsGWDonació and
''' saves it on a second, writable connection, with a ten-character text bar showing progress.
''' </summary>
Public Class frmDonacionsOrdenar

    Dim mPrimeraActivació As Boolean
    ''' <summary>
    ''' Initial range bounds, copied into the text boxes during Load, so a caller must set them
    ''' before the form is shown.
    ''' </summary>
    Public mA As Long
    Public mZ As Long

    Private Sub frmDonacions182Ordenar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then mPrimeraActivació = False
    End Sub

    Private Sub frmDonacions182Ordenar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores position and size under the form name, which the FormSetting calls in Load
            ' read back next time.
            Call modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            Call MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmDonacions182Ordenar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter acts like Tab, and marking it handled stops the default Enter processing.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmDonacions182Ordenar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        mPrimeraActivació = True
        Dim MiControl As Object
        Dim MiSubControl As Object

        Try
            Me.Top = FormSettingTop(Me.Name, 150, 100, (pbYmax * 0.75))
            Me.Left = FormSettingLeft(Me.Name, 150, 100, (pbXmax * 0.75))
            ' Width and height are passed the designer size and MinimumSize together with
            ' pbXmax/pbYmax.
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            ' Tag holds the translation key, and the current Text is the fallback.
            Me.Text = Trad(Me.Tag, Me.Text, True)

            For Each MiControl In Me.Controls
                If MiControl.tag <> "" Then
                    MiControl.text = Trad(MiControl.tag, MiControl.text, False)
                End If

                ' Only controls named with a "grp" prefix (any case) get their direct children
                ' translated, one level deep.
                If LCase(Strings.Left(MiControl.name, 3)) = "grp" Then
                    For Each MiSubControl In MiControl.Controls
                        If MiSubControl.tag <> "" Then
                            MiSubControl.text = Trad(MiSubControl.tag, MiSubControl.text, False)
                        End If
                    Next
                End If
            Next

            ' Stays hidden until Accept starts scanning rows.
            ToolStripBarraProgrés.Visible = False
            txtNúmeroA.Text = CStr(mA)
            txtNúmeroZ.Text = CStr(mZ)
        Catch ex As Exception
            Call MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtNúmeroA_GotFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroA.GotFocus
        txtNúmeroA.SelectAll()
    End Sub

    Private Sub txtNúmeroA_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroA.LostFocus
        ' CLng rounds to the nearest whole number, with halves going to even, so 2.5 becomes 2 and
        ' 3.5 becomes 4.
        txtNúmeroA.Text = CStr(CLng(PuntToComa(txtNúmeroA.Text, True)))
    End Sub

    Private Sub txtNúmeroZ_GotFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroZ.GotFocus
        txtNúmeroZ.SelectAll()
    End Sub

    Private Sub txtNúmeroZ_LostFocus(sender As Object, e As System.EventArgs) Handles txtNúmeroZ.LostFocus
        txtNúmeroZ.Text = CStr(CLng(PuntToComa(txtNúmeroZ.Text, True)))
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim MissatgeError As String
        Dim MiConnexió As System.Data.OleDb.OleDbConnection
        Dim MiSQL As String
        Dim MiAdaptador As System.Data.OleDb.OleDbDataAdapter
        Dim MiTaula As System.Data.DataTable
        Dim Procés As Long
        Dim BarraProgrés As Integer
        Dim mN As Long
        Dim MiObjecte As clsGWDonació
        Dim MiConnexió1 As System.Data.OleDb.OleDbConnection
        Dim mFila As DataRow

        Try
            ' This read-only connection serves both selection queries, while writes go through the
            ' second connection opened later.
            MiConnexió = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            MiConnexió.Open()
            ' The joins keep donations with no linked entry line, whose AscData is then null and
            ' which pass the lock check below.
            MiSQL = "SELECT Donacions182.D182Número, AssentCap.AsCData FROM " & _
                         "AssentCap RIGHT JOIN (Donacions182 LEFT JOIN AssentDet ON Donacions182.D182AsdIdDet = AssentDet.AsdIdDet) " & _
                         "ON AssentCap.AscIdCap = AssentDet.AsdIdCap " & _
                         "Where D182Número >= ? and D182Número <= ?"
            MiAdaptador = New System.Data.OleDb.OleDbDataAdapter(MiSQL, MiConnexió)
            ' OleDb parameters are positional, so the order of these two calls must match the two
            ' ? markers and the names are ignored.
            MiAdaptador.SelectCommand.Parameters.AddWithValue("@NúmeroA", CLng(txtNúmeroA.Text))
            MiAdaptador.SelectCommand.Parameters.AddWithValue("@NúmeroZ", CLng(txtNúmeroZ.Text))
            MiTaula = New System.Data.DataTable
            MiAdaptador.Fill(MiTaula)
            Procés = 0
            BarraProgrés = 0

            'comprovem que el registre no estigui bloquejat
            If MiTaula.Rows.Count > 0 Then

                ToolStripBarraProgrés.BackColor = Color.Azure
                ToolStripBarraProgrés.Text = StrDup(10, "·")
                ToolStripBarraProgrés.Visible = True

                For Each mFila In MiTaula.Rows
                    ' A lock date counts only when it differs from pbDataBuida. One row dated on
                    ' or before it cancels the whole run before any record is changed.
                    If LaActual.DataBloqueig <> pbDataBuida AndAlso Not IsDBNull(mFila("AscData")) AndAlso mFila("AscData") <= LaActual.DataBloqueig Then
                        MissatgeError = Trad(46.003, "Hi ha algun registre bloquejat", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                        Call MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                        MiTaula.Dispose()
                        MiAdaptador.Dispose()
                        MiConnexió.Close()
                        MiConnexió.Dispose()
                        Exit Sub
                    Else
                        Procés = Procés + 1
                        ' With 4 rows, after the first row Procés = 1 gives Int(10*2/4) = 5
                        ' blocks. After the last row it gives Int(50/4) = 12, which Left trims
                        ' back to 10 characters.
                        BarraProgrés = Int((10 * (Procés + 1)) / MiTaula.Rows.Count)
                        ToolStripBarraProgrés.Text = Strings.Left(StrDup(BarraProgrés, "█") & StrDup(10, "·"), 10)
                        ToolStripProcésEnCurs.Text = Procés & " / " & MiTaula.Rows.Count
                        StatusStrip1.Refresh()
                    End If
                Next
            Else
                ' An empty range ends here, and nothing is written.
                MissatgeError = Trad(1730.001, "No hi ha registres entre aquests límits.", False) & fCR(2) & Trad(3.002, "Procés cancelat.", False)
                Call MsgBox(MissatgeError, MsgBoxStyle.Exclamation)
                MiTaula.Dispose()
                MiAdaptador.Dispose()
                MiConnexió.Close()
                MiConnexió.Dispose()
                Exit Sub
            End If

            ' The sort by entry date, entry number and line decides which record receives each new
            ' number.
            MiSQL = "SELECT Donacions182.D182Id, Donacions182.D182Número, AssentDet.AsDLínia, AssentCap.AsCData FROM " & _
                    "(Donacions182 LEFT JOIN (AssentCap RIGHT JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap) ON Donacions182.D182AsdIdDet = AssentDet.AsdIdDet) " & _
                    "LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi " & _
                    "Where D182Número >= ? and D182Número <= ?" & _
                    " Order by AsCData, AsCNúmero, AsDLínia"
            MiAdaptador = New System.Data.OleDb.OleDbDataAdapter(MiSQL, MiConnexió)
            MiAdaptador.SelectCommand.Parameters.AddWithValue("@NúmeroA", CLng(txtNúmeroA.Text))
            MiAdaptador.SelectCommand.Parameters.AddWithValue("@NúmeroZ", CLng(txtNúmeroZ.Text))

            MiTaula = New System.Data.DataTable
            MiAdaptador.Fill(MiTaula)

            'comencem a renumerar
            mN = CLng(txtNúmeroA.Text)
            ' Numbering never starts below 1, so A = 0 or a negative A starts at 1.
            mN = Math.Max(1, mN)
            MiObjecte = New clsGWDonació
            ' Full connection string, used by Carregar and Desar for every record in the loop.
            MiConnexió1 = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
            MiConnexió1.Open()

            ' With 5 rows and a start of 10, the message says 5 records will become 10 to 14.
            MissatgeError = Replace(Trad(1730.002, "Heu seleccionat # registres.", False), "#", MiTaula.Rows.Count) & fCR(1) & _
                                    Replace(Trad(1730.003, "Es renumeraran consecutivament del # fins al @.", False), "#", mN)
            MissatgeError = Replace(MissatgeError, "@", CStr(mN + MiTaula.Rows.Count - 1))

            Procés = 0


            ' Answering No skips renumbering, but the connections are still closed and the form
            ' still closes.
            If MsgBox(MissatgeError, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                For Each mFila In MiTaula.Rows
                    Me.Cursor = Cursors.WaitCursor
                    MiObjecte.Carregar(LaActual, mFila("D182Id"), MiConnexió1)
                    ' Only records whose number actually changes are saved. mN advances for every
                    ' row, so the sequence stays consecutive either way.
                    If MiObjecte.D182Número <> mN Then
                        MiObjecte.D182Número = mN
                        MiObjecte.Desar(LaActual, MiConnexió1)
                    End If
                    mN = mN + 1
                    Procés = Procés + 1
                    BarraProgrés = Int((10 * (Procés + 1)) / MiTaula.Rows.Count)
                    ToolStripBarraProgrés.Text = Strings.Left(StrDup(BarraProgrés, "█") & StrDup(10, "·"), 10)
                    ToolStripProcésEnCurs.Text = Procés & " / " & MiTaula.Rows.Count
                    StatusStrip1.Refresh()
                Next

                Me.Cursor = Cursors.Default
                MsgBox(Trad(23.002, "Ordenació finalitzada", False), MsgBoxStyle.OkOnly)
            End If

            MiConnexió1.Close()
            MiConnexió1.Dispose()

            MiTaula.Dispose()
            MiAdaptador.Dispose()
            MiConnexió.Close()
            MiConnexió.Dispose()

            ' Reached after either answer to the confirmation.
            Me.Close()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Either connection may still be Nothing if the failure happened before it was
            ' created, which is why both are checked.
            If MiConnexió1 IsNot Nothing Then MiConnexió1.Dispose()
            If MiConnexió IsNot Nothing Then MiConnexió.Dispose()
            Call MsgBox(Me.Name & "_btnAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Closing still raises FormClosing, so the geometry is saved even when the form is
        ' cancelled.
        Me.Close()
    End Sub

End Class
