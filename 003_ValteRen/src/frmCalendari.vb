''' <summary>
''' Lets the user pick a date and exchanges it with callers through pbTriatDate. On load it
''' preselects the incoming date, or today if there is none, and then clears pbTriatDate. Accepting,
''' either with the button or Enter in the calendar, writes the selection start back, while Cancel
''' and Escape leave pbTriatDate as Nothing. A radio option switches between a single-month view and
''' a twelve-month view and resizes the form to fit.
''' </summary>
Public Class frmCalendari

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        pbTriatDate = MonthCalendar1.SelectionRange.Start

        Me.Close()
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MonthCalendar1.KeyPress
        If e.KeyChar = vbCr Then
            pbTriatDate = MonthCalendar1.SelectionRange.Start
            Me.Close()
        End If
    End Sub

    Private Sub frmCalendari_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmCalendari_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            MonthCalendar1.SelectionStart = IIf(IsDate(pbTriatDate), pbTriatDate, Today)
            MonthCalendar1.SelectionEnd = IIf(IsDate(pbTriatDate), pbTriatDate, Today)
            ' Cleared so that Cancel or Escape return Nothing to the caller instead of the
            ' original date.
            pbTriatDate = Nothing

            Text = Trad(Tag, Text, False)
            For Each x As Control In Controls
                ' Unlike frmBancsTria, every top-level control is passed to Trad, including those
                ' with an empty Tag.
                x.Text = Trad(x.Tag, x.Text, False)
            Next

        Catch ex As Exception
            MsgBox("frmCalendari_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub optMensual_CheckedChanged(sender As Object, e As System.EventArgs) Handles optMensual.CheckedChanged
        If optMensual.Checked Then
            MonthCalendar1.CalendarDimensions = New Size(1, 1)
            Me.Refresh()
            ' The form size is read from the calendar after the dimension change, with GroupBox1's
            ' width added beside it.
            Me.Width = MonthCalendar1.Width + GroupBox1.Width + 25
            Me.Height = MonthCalendar1.Height + 40
        Else
            ' Four columns by three rows displays twelve months at once.
            MonthCalendar1.CalendarDimensions = New Size(4, 3)
            Me.Refresh()
            Me.Width = MonthCalendar1.Width + GroupBox1.Width + 25
            Me.Height = MonthCalendar1.Height + 40
        End If
    End Sub
End Class
