' Backs the edit form for an input VAT record: loading, first display, keyboard handling, closing,
' and the buttons that open the linked entry or pick dates. Load restores the saved window
' geometry and translates the captions of tab pages, nested controls and direct children through
' Trad. It hides controls whose tag starts with {SII} when the current accounting's SII option is
' off. Load also sets the mPrimeraActivació flag, so the first Shown event fills the text boxes
' exactly once. Every handler catches its own exceptions and reports them in a message box naming
' the form and the method.
Imports System.Reflection

Partial Public Class frmIvaSupEdit
    Inherits System.Windows.Forms.Form

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            'Refrescar nomes la primera vegada que el formulari esta visible
            If mPrimeraActivació Then
                mPrimeraActivació = False

                zOmplirTxts()

                txtIvSResum.Focus()
            End If

        Catch ex As System.Exception
            ' The method name comes from reflection, so the same message line works unchanged in
            ' every handler.
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            'Guardar la posicio del formulari en tancar
            FormSettingsDesar(Name, Left, Top, Width, Height)

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Enter is swallowed and turned into a Tab keystroke, so it moves to the next control
            ' instead of reaching the focused one.
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If

            ' Closing with Escape still raises FormClosing, so the window position is saved as
            ' well.
            If e.KeyChar = Chr(27) Then Me.Close()

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Set before the Try, so a failure while restoring or translating still lets the first
        ' Shown fill the fields.
        mPrimeraActivació = True

        Try
            'Restaurar la posicio del formulari
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Height, MinimumSize.Height, pbYmax)

            ' The title passes True as Trad's third argument, while every control caption below
            ' passes False.
            Text = Trad(Tag, Text, True)

            'Traduccio del formulari
            Dim strTag As String
            For Each oTab As TabPage In TabControl1.TabPages
                oTab.Text = Trad(oTab.Tag, oTab.Text, False)

                ' Controls are late bound here, so tag, text and visible are resolved at run time.
                ' The walk goes at most three levels deep: tab page children, then children of
                ' controls named grp or pan, then one level more.
                For Each ctr In oTab.Controls
                    If ctr.tag <> "" Then
                        strTag = ctr.tag
                        ' A {SII} prefix is removed before the tag is used as the Trad key, so
                        ' "{SII}X" is translated as "X". The control is also hidden when
                        ' LaActual.OpcióSII is False.
                        If UCase(Strings.Left(strTag, 5)) = "{SII}" Then
                            strTag = Replace(strTag, "{SII}", "")

                            If Not LaActual.OpcióSII Then
                                ctr.visible = False
                            End If
                        End If
                        ctr.text = Trad(strTag, ctr.text, False)
                    End If

                    If LCase(Strings.Left(ctr.name, 3)) = "grp" Or LCase(Strings.Left(ctr.name, 3)) = "pan" Then
                        For Each c In ctr.Controls
                            ' Inside containers, controls whose names start with txt are skipped,
                            ' so their text is left as it is; direct children of the tab page are
                            ' not filtered this way.
                            If c.tag <> "" And Strings.Left(c.name, 3) <> "txt" Then
                                strTag = c.tag
                                If UCase(Strings.Left(strTag, 5)) = "{SII}" Then
                                    strTag = Replace(strTag, "{SII}", "")

                                    If Not LaActual.OpcióSII Then
                                        c.visible = False
                                    End If
                                End If
                                c.text = Trad(strTag, c.text, False)

                                If LCase(Strings.Left(c.name, 3)) = "grp" Or LCase(Strings.Left(c.name, 3)) = "pan" Then
                                    For Each cc In c.controls
                                        If cc.tag <> "" And Strings.Left(cc.name, 3) <> "txt" Then
                                            strTag = cc.tag
                                            If UCase(Strings.Left(strTag, 5)) = "{SII}" Then
                                                strTag = Replace(strTag, "{SII}", "")

                                                If Not LaActual.OpcióSII Then
                                                    cc.visible = False
                                                End If
                                            End If
                                            cc.text = Trad(strTag, cc.text, False)
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                Next
            Next

            ' Unlike the tab loop, every direct child of the form has its text passed through Trad
            ' even when its tag is empty. Only grp containers are descended, one level deep, with
            ' no txt exclusion.
            For Each oTxt In Me.Controls
                strTag = oTxt.tag
                If UCase(Strings.Left(strTag, 5)) = "{SII}" Then
                    strTag = Replace(strTag, "{SII}", "")

                    If Not LaActual.OpcióSII Then
                        oTxt.visible = False
                    End If
                End If
                oTxt.text = Trad(strTag, oTxt.text, False)

                If LCase(Strings.Left(oTxt.name, 3)) = "grp" Then
                    For Each c In oTxt.Controls
                        If c.tag <> "" Then
                            strTag = c.tag
                            If UCase(Strings.Left(strTag, 5)) = "{SII}" Then
                                strTag = Replace(strTag, "{SII}", "")

                                If Not LaActual.OpcióSII Then
                                    c.visible = False
                                End If
                            End If
                            c.text = Trad(strTag, c.text, False)
                        End If
                    Next
                End If
            Next

            lblTeclesDeFunció.Visible = False

            optRectTipusI.Text = "I - " & mClsSiiTaulesDet.xDescripció("L5", "I", "")
            optRectTipusS.Text = "S - " & mClsSiiTaulesDet.xDescripció("L5", "S", "")

            ' The percentage is read from the current accounting once, on each load.
            mIvSPerc = LaActual.IvaSupPerc()
        Catch ex As Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnAssentament_Click(sender As Object, e As System.EventArgs) Handles btnAssentament.Click
        Try
            ' Opens the entry form read-only for the detail id in txtAsdIdDet with header id 0.
            ' Using disposes it once the modal dialog returns.
            Using frm As New frmAssentamentFitxa
                With frm
                    .mClsComptabilitat = LaActual
                    .mAsdIdDet = txtAsdIdDet.Text
                    .mAscIdCap = 0
                    .mModeConsulta = True
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendariDataCobrament_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendariDataPagament.Click
        Try
            Dim dData As Date = Nothing

            ' The picker starts from the payment date if it parses, otherwise from today.
            If IsDate(txtIvSPagaData.Text) Then dData = CDate(txtIvSPagaData.Text) Else dData = Today
            dData = Calendari(dData)
            ' A Date compared with Nothing means its default value, so the field is written only
            ' when Calendari returns some other date. The text then takes the date in its
            ' current-culture string form.
            If dData <> Nothing Then txtIvSPagaData.Text = CDate(dData)

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendariDataExpedició_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendariDataExpedició.Click
        Try
            Dim dData As Date = Nothing

            ' Falls back to the entry date in txtAscData; if that is not a valid date either,
            ' CDate throws and the message box reports it.
            If IsDate(txtIvSDataExpedicióFactura.Text) Then dData = CDate(txtIvSDataExpedicióFactura.Text) Else dData = CDate(txtAscData.Text)
            dData = Calendari(dData)
            If dData <> Nothing Then txtIvSDataExpedicióFactura.Text = CDate(dData)

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendariDataOperació_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendariDataOperació.Click
        Try
            Dim dData As Date = Nothing

            ' Same seed and write-back pattern for the operation date, with the entry date as
            ' fallback.
            If IsDate(txtIvSDataOper.Text) Then dData = CDate(txtIvSDataOper.Text) Else dData = CDate(txtAscData.Text)
            dData = Calendari(dData)
            If dData <> Nothing Then txtIvSDataOper.Text = CDate(dData)

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCalendariDataRegistrecomptable_Click(sender As System.Object, e As System.EventArgs) Handles btnCalendariDataRegistreComptable.Click
        Try
            Dim dData As Date = Nothing

            ' Same pattern for the accounting registration date, again falling back to txtAscData.
            If IsDate(txtIvSDataRegistreComptable.Text) Then dData = CDate(txtIvSDataRegistreComptable.Text) Else dData = CDate(txtAscData.Text)
            dData = Calendari(dData)
            If dData <> Nothing Then txtIvSDataRegistreComptable.Text = CDate(dData)

        Catch ex As System.Exception
            MsgBox(Name & " - " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
