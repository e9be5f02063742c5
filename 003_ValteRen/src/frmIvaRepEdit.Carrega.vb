' Code-behind for a form that edits an output VAT record. Me_Load restores the saved size and
' position, translates and hides controls according to their Tag, labels the option buttons from
' lookup tables and reads the percentage. Me_Shown then fills the text boxes once, and
' Me_FormClosing saves the geometry for the next Load. The buttons open a read-only entry record
' or a calendar that writes a chosen date back into its text box.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmIvaRepEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mPrimeraActivació is set True in Me_Load and cleared here before zOmplirTxts runs, so the
    ''' fields are filled at most once per form instance.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                zOmplirTxts()
                txtIvRResum.Focus()
            End If
        Catch ex As Exception
            ' Every handler in this form reports errors the same way: form name, method name, two
            ' line breaks from fCR, then the exception message.
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the geometry that the FormSetting* calls in Me_Load read back.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Return) Then
                ' Enter is swallowed and turned into Tab, so it moves focus to the next control
                ' instead of reaching the focused one.
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
            If e.KeyChar = ChrW(Keys.Escape) Then
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Dim txt As String

        Try
            ' Each FormSetting* call gets the form name, a fallback value and two further limits;
            ' the saved values come from Me_FormClosing.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' Tag drives translation: a non-empty Tag is the key passed to Trad. A "{SII}" prefix,
            ' matched without regard to case, marks a control that is hidden when
            ' LaActual.OpcióSII is off. Example: Tag "{SII}lblX" becomes "lblX" before Trad, and
            ' the control is hidden if the option is off.
            For Each TP As TabPage In TabControl1.TabPages
                TP.Text = Trad(TP.Tag, TP.Text, False)
                For Each c As Object In TP.Controls
                    If c.tag <> "" Then
                        txt = c.tag
                        If UCase(Microsoft.VisualBasic.Left(txt, 5)) = "{SII}" Then
                            txt = Replace(txt, "{SII}", "")
                            If Not LaActual.OpcióSII Then c.visible = False
                        End If
                        c.text = Trad(txt, c.text, False)
                    End If

                    ' The walk goes down at most two levels below the tab page, and only through
                    ' controls whose names start with "grp" or "pan". Below the page, "txt"
                    ' controls are skipped so their contents are not overwritten.
                    If LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "pan" Then
                        For Each C1 As Object In c.Controls
                            If C1.tag <> "" And Microsoft.VisualBasic.Left(C1.name, 3) <> "txt" Then
                                txt = C1.tag
                                If UCase(Microsoft.VisualBasic.Left(txt, 5)) = "{SII}" Then
                                    txt = Replace(txt, "{SII}", "")
                                    If Not LaActual.OpcióSII Then C1.visible = False
                                End If
                                C1.text = Trad(txt, C1.text, False)

                                ' A nested group is entered only when it passed the outer test
                                ' itself, so a group with an empty Tag, or one named with "txt",
                                ' is not walked.
                                If LCase(Microsoft.VisualBasic.Left(C1.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(C1.name, 3)) = "pan" Then
                                    For Each C2 As Object In C1.controls
                                        If C2.tag <> "" And Microsoft.VisualBasic.Left(C2.name, 3) <> "txt" Then
                                            txt = C2.tag
                                            If UCase(Microsoft.VisualBasic.Left(txt, 5)) = "{SII}" Then
                                                txt = Replace(txt, "{SII}", "")
                                                If Not LaActual.OpcióSII Then C2.visible = False
                                            End If
                                            C2.text = Trad(txt, C2.text, False)
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                Next
            Next

            ' Controls placed directly on the form get no empty-Tag check, unlike those on tab
            ' pages, and only "grp" containers are entered, one level deep.
            For Each c As Object In Me.Controls
                txt = c.tag
                If UCase(Microsoft.VisualBasic.Left(txt, 5)) = "{SII}" Then
                    txt = Replace(txt, "{SII}", "")
                    If Not LaActual.OpcióSII Then c.visible = False
                End If
                c.text = Trad(txt, c.text, False)

                If LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "grp" Then
                    For Each C1 As Object In c.Controls
                        If C1.tag <> "" Then
                            txt = C1.tag
                            If UCase(Microsoft.VisualBasic.Left(txt, 5)) = "{SII}" Then
                                txt = Replace(txt, "{SII}", "")
                                If Not LaActual.OpcióSII Then C1.visible = False
                            End If
                            C1.text = Trad(txt, C1.text, False)
                        End If
                    Next
                End If
            Next

            lblTeclesDeFunció.Visible = False

            'REPERCUSSIÓ
            optNoExempta.Text = "S1 - " & mClsSiiTaulesDet.xDescripció("L7", "S1", "")
            optNoExemptaInvSubjPassiu.Text = "S2 - " & mClsSiiTaulesDet.xDescripció("L7", "S2", "")
            optRectTipusI.Text = "I - " & mClsSiiTaulesDet.xDescripció("L5", "I", "")
            optRectTipusS.Text = "S - " & mClsSiiTaulesDet.xDescripció("L5", "S", "")
            mIvRPerc = LaActual.IvaRepPerc()

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub chkIvRBloquejat_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIvRBloquejat.CheckedChanged
        ' Lock or unlock the fields whenever the check box changes, including changes made by
        ' code.
        zBloquejarDesbloquejar(chkIvRBloquejat.Checked)
    End Sub
    Private Sub btnAssentament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAssentament.Click
        Using f As New frmAssentamentFitxa
            With f
                .mClsComptabilitat = LaActual
                ' The form is read-only because mModeConsulta is set, and the Using block disposes
                ' it after ShowDialog returns. CLng raises an error here if txtAsdIdDet does not
                ' hold a number.
                .mAsdIdDet = CLng(txtAsdIdDet.Text)
                .mAscIdCap = 0
                .mModeConsulta = True
                .ShowDialog()
            End With
        End Using
    End Sub
    Private Sub btnCalendariDataCobrament_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendariDataCobrament.Click
        Dim d As New Date

        ' The calendar opens on the date already entered, or on today if the text is not a valid
        ' date.
        If IsDate(txtIvRCobrData.Text) Then
            d = CDate(txtIvRCobrData.Text)
        Else
            d = Today
        End If

        d = Calendari(d)

        ' Calendari's result is written back only when it is not the default Date value (midnight
        ' of 1/1/0001), so that value leaves the text box unchanged.
        If d <> #12:00:00 AM# Then txtIvRCobrData.Text = CStr(d)
    End Sub
    Private Sub btnCalendariDataExpedició_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendariDataExpedició.Click
        Dim d As New Date

        If IsDate(txtIvRDataExpedicióFactura.Text) Then
            d = CDate(txtIvRDataExpedicióFactura.Text)
        Else
            ' Without a valid expedition date, the entry date in txtAscData is used. CDate raises
            ' an error if that text is not a date either.
            d = CDate(txtAscData.Text)
        End If

        d = Calendari(d)

        If d <> #12:00:00 AM# Then txtIvRDataExpedicióFactura.Text = CStr(d)
    End Sub
    Private Sub btnCalendariDataOperació_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendariDataOperació.Click
        Dim d As New Date

        If IsDate(txtIvRDataOper.Text) Then
            d = CDate(txtIvRDataOper.Text)
        Else
            ' Falls back to the entry date in the same way as the expedition date.
            d = CDate(txtAscData.Text)
        End If

        d = Calendari(d)

        ' As with the other calendars, the default Date value leaves the field unchanged.
        If d <> #12:00:00 AM# Then txtIvRDataOper.Text = CStr(d)
    End Sub
End Class
