' Distributes an entry's amount across cost centres through a modal dialog, and lets the user
' enter a foreign-currency amount together with its exchange rate. The dialog receives the current
' centre, budget, item and amount, and hands its rows back through the shared collection
' modGemWinComú.pbCCDistribCentres, which is cleared before the dialog opens and read after it
' closes. The currency fields are txtAsdImportDivisa, txtImportEuros, txtCanvi and its inverse
' txtCanviInv. Three option buttons choose which of these is read-only. Each LostFocus handler
' normalises its box's text and then calls zCalculaImports, which refreshes the dependent values.
Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    Private Sub btnCCDistrib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCCDistrib.Click

        ' distribució entre centres de cost
        Dim Primer As Boolean = True
        Dim Línia As String

        Try

            Dim ClsCentreCost As clsGwCentreCost = New clsGwCentreCost

            ' formulari per distribuir entre centres de cost
            Dim mFrmDistrib As New frmAssentamentsCCDistrib

            ' Clearing first means a Count of zero after the dialog shows that it stored no rows,
            ' so the single-centre branch below runs instead.
            modGemWinComú.pbCCDistribCentres.Clear()

            ' càrrega d'informació
            With mFrmDistrib

                .mCenCodiInicial = Me.txtAsdCentreCost.Text
                .mCenDescripcióInicial = Me.lblNomCentre.Text

                .mPreCodiInicial = Me.txtPressupost.Text
                .mPreDescripcióInicial = Me.lblPreDesc.Text

                .mParCodiInicial = Me.txtPartida.Text
                .mParDescripcióInicial = Me.lblParDesc.Text

                .mTotalDistribuir = Me.txtAsdImport.Text

                ' ShowDialog blocks until the dialog closes, and the results are read from
                ' pbCCDistribCentres rather than from the form, so disposing it here is fine.
                .ShowDialog()
                .Dispose()

            End With

            ' The label is rebuilt below as a multi-line listing, one line per distributed centre.
            Me.lblNomCentre.Text = ""

            If modGemWinComú.pbCCDistribCentres.Count > 0 Then

                Me.txtAsdCentreCost.Text = ""
                Me.txtPressupost.Text = ""
                Me.txtPartida.Text = ""

                ' Each row is used as centre code, budget, item and amount at indexes 0 to 3.
                For Each pbItem As System.Array In modGemWinComú.pbCCDistribCentres

                    If pbItem(0) <> "" Then
                        ' Each line starts with the code padded to the centre-code length plus
                        ' one; for example, code "A1" with length 4 gives "A1" plus three spaces.
                        Línia = pbItem(0)
                        ' centre
                        Me.lblNomCentre.Text &= Línia.PadRight(LaActual.LongitudCentreCostOperatiu + 1)
                    End If

                    ' si és el primer element assignem centre, pressuposts i partides
                    If Primer Then
                        ' The boxes were emptied just above, so on the first row these checks
                        ' always take that row's values.
                        If Me.txtAsdCentreCost.Text = "" Then Me.txtAsdCentreCost.Text = pbItem(0)
                        If Me.txtPressupost.Text = "" Then Me.txtPressupost.Text = pbItem(1)
                        If Me.txtPartida.Text = "" Then Me.txtPartida.Text = pbItem(2)
                        Primer = False
                    End If

                    ' This runs for every row, but the budget and item boxes only change on the
                    ' first row, so the descriptions always belong to the first row.
                    Me.lblPreDesc.Text = ExtreureDescPressupost()
                    Me.lblParDesc.Text = ExtreureDescPartida()

                    ClsCentreCost.Carregar(LaActual, pbItem(0), Nothing)

                    ' The description is cut to 35 characters and padded to 36, so the amount
                    ' column lines up for every centre.
                    Línia = Microsoft.VisualBasic.Left(ClsCentreCost.CenDescripció, 35)
                    Me.lblNomCentre.Text &= Línia.PadRight(36)

                    Línia = pbItem(1)
                    Línia = pbItem(2)
                    ' An amount of 1234.5 is formatted with a group separator and two decimals (8
                    ' characters), then padded left to 10.
                    Línia = Format(pbItem(3), "#,0.00")
                    If pbItem(0) <> "" Then Me.lblNomCentre.Text &= Línia.PadLeft(10) & fCR(1)

                Next

                Me.lblNomCentre.Refresh()

            Else

                ' With no rows the label stays empty from above, so it is refilled with the
                ' description of the centre still in the box.
                If Me.txtAsdCentreCost.Text <> "" Then
                    ClsCentreCost.Carregar(LaActual, Me.txtAsdCentreCost.Text, Nothing)
                    Me.lblNomCentre.Text = ClsCentreCost.CenDescripció
                End If
            End If

        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub btnTriaDivisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaDivisa.Click

        Dim mCodiDivisa As String

        Try

            ' An empty code means nothing was chosen, and every field stays as it was.
            mCodiDivisa = modGemWinComú.TriaDivisa(Me.txtAsdIdDivisa.Text)

            If mCodiDivisa <> "" Then

                mClsDivisa.Carregar(mCodiDivisa)
                Me.lblDivisaDescripció.Text = mClsDivisa.DivDescripció

                ' The rate is reloaded from the currency's stored value only when the current rate
                ' is zero or the currency changed; otherwise a rate the user typed is kept.
                If CDbl(Me.txtCanvi.Text) = 0 Or mCodiDivisa <> Me.txtAsdIdDivisa.Text Then
                    Me.txtCanvi.Text = Math.Round(mClsDivisa.DivCanvi1Euro, 5)
                    ' The inverse is taken from the unrounded stored rate, passing 1 and that rate
                    ' to Divideix, then rounded to 5 decimals.
                    Me.txtCanviInv.Text = Math.Round(Divideix(1, mClsDivisa.DivCanvi1Euro), 5)
                End If

                ' The code box is updated only after the comparison above, because that comparison
                ' needs the previous code.
                Me.txtAsdIdDivisa.Text = mCodiDivisa
                Me.lblDIV.Text = mCodiDivisa
                Me.lblCanvi.Text = mCodiDivisa & "/" & LaActual.SímbolMoneda
                Me.lblCanviInv.Text = LaActual.SímbolMoneda & "/" & mCodiDivisa

                zCalculaImports()

                ' Focus goes to the first editable field: in optImportDiv mode the foreign amount
                ' is read-only, so the rate gets focus.
                If Me.optImportDiv.Checked Then
                    Me.txtCanvi.Focus()
                Else
                    Me.txtAsdImportDivisa.Focus()
                End If
            End If

        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub txtAsdImportDivisa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAsdImportDivisa.KeyPress
        ' Character 127 is cleared. Enter is consumed and replaced with a Tab keystroke, so focus
        ' leaves the box and LostFocus runs the recalculation.
        If Not Asc(e.KeyChar) = 127 Then
            If e.KeyChar = Chr(13) Then
                e.Handled = True : SendKeys.Send("{TAB}")
            End If
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtAsdImportDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsdImportDivisa.LostFocus

        Try
            Me.txtAsdImportDivisa.Text = Trim(Me.txtAsdImportDivisa.Text)

            ' Empty input becomes 0 rather than reaching CDbl.
            If Len(Me.txtAsdImportDivisa.Text) = 0 Then
                Me.txtAsdImportDivisa.Text = 0

            Else
                ' Text that does not convert throws and is reported by the message box, and the
                ' box keeps what was typed.
                Me.txtAsdImportDivisa.Text = Format(CDbl(PuntToComa(Me.txtAsdImportDivisa.Text, False)), "#,0.00")

            End If
            zCalculaImports()
        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub txtImportEuros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImportEuros.KeyPress
        If Not Asc(e.KeyChar) = 127 Then
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtImportEuros_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImportEuros.LostFocus
        Try
            Me.txtImportEuros.Text = Format(CDbl(PuntToComa(Me.txtImportEuros.Text, False)), "#,0.00")
            ' txtAsdImport is kept equal to this amount, so the total passed to the distribution
            ' dialog matches.
            Me.txtAsdImport.Text = Me.txtImportEuros.Text
            zCalculaImports()
        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub txtCanvi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanvi.KeyPress
        If Not Asc(e.KeyChar) = 127 Then
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtCanvi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCanvi.LostFocus
        Try
            ' The inverse is computed from the already formatted rate, so both boxes agree to 5
            ' decimals; for example, a rate of 0.8 gives 1.25000.
            Me.txtCanvi.Text = Format(CDbl(PuntToComa(Me.txtCanvi.Text, False)), "#,0.00000")
            Me.txtCanviInv.Text = Format(Math.Round(Divideix(1, CDbl(Me.txtCanvi.Text)), 5), "#,0.00000")
            zCalculaImports()
        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub txtCanviInv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanviInv.KeyPress
        If Not Asc(e.KeyChar) = 127 Then
            If e.KeyChar = Chr(13) Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtCanviInv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCanviInv.LostFocus
        Try
            Me.txtCanviInv.Text = Format(CDbl(PuntToComa(Me.txtCanviInv.Text, False)), "#,0.00000")
            ' This mirrors txtCanvi_LostFocus, with the roles of rate and inverse swapped.
            Me.txtCanvi.Text = Format(Math.Round(Divideix(1, CDbl(Me.txtCanviInv.Text)), 5), "#,0.00000")
            zCalculaImports()
        Catch ex As Exception

            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub optCanvi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCanvi.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked; the If makes only the newly
        ' checked option apply its layout. Here both amounts are editable and both rate boxes are
        ' locked and skipped by Tab.
        If Me.optCanvi.Checked Then
            Me.txtAsdImportDivisa.ReadOnly = False
            Me.txtAsdImportDivisa.TabStop = True

            Me.txtImportEuros.ReadOnly = False
            Me.txtImportEuros.TabStop = True

            Me.txtCanvi.ReadOnly = True
            Me.txtCanvi.TabStop = False
            Me.txtCanviInv.ReadOnly = True
            Me.txtCanviInv.TabStop = False

            Me.txtAsdImportDivisa.Focus()
        End If
    End Sub

    Private Sub optImportDiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optImportDiv.CheckedChanged
        ' Here the foreign amount is locked, while txtImportEuros and both rate boxes stay
        ' editable.
        If Me.optImportDiv.Checked Then
            Me.txtAsdImportDivisa.ReadOnly = True
            Me.txtAsdImportDivisa.TabStop = False

            Me.txtImportEuros.ReadOnly = False
            Me.txtImportEuros.TabStop = True

            Me.txtCanvi.ReadOnly = False
            Me.txtCanvi.TabStop = True
            Me.txtCanviInv.ReadOnly = False
            Me.txtCanviInv.TabStop = True

            Me.txtCanvi.Focus()
        End If
    End Sub

    Private Sub optImportEur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optImportEur.CheckedChanged
        ' Here txtImportEuros is locked, while the foreign amount and both rate boxes stay
        ' editable.
        If Me.optImportEur.Checked Then
            Me.txtAsdImportDivisa.ReadOnly = False
            Me.txtAsdImportDivisa.TabStop = True

            Me.txtImportEuros.ReadOnly = True
            Me.txtImportEuros.TabStop = False

            Me.txtCanvi.ReadOnly = False
            Me.txtCanvi.TabStop = True
            Me.txtCanviInv.ReadOnly = False
            Me.txtCanviInv.TabStop = True

            Me.txtAsdImportDivisa.Focus()
        End If
    End Sub

End Class
