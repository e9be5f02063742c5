Imports System.Data.OleDb

Partial Public Class frmAssentamentEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the previous line of the entry into mClsLíniaAnterior, which the "=ant" buttons and
    ''' Ctrl+Enter copy from. With no previous line those buttons are disabled.
    ''' </summary>
    Private Sub zAnteriors()
        mClsLíniaAnterior.clsAssentCap.ClsComptabilitat = LaActual
        mClsLíniaAnterior.Carregar(mClsLíniaAnterior.CercarIdDetPerIdCapMésLínia(mClsAssentDet.AsdIdCap, mClsAssentDet.AsdLínia - 1))
        Dim lHiHa As Boolean = (mClsLíniaAnterior.AsdIdDet <> 0) And Not mNomesLectura
        For Each lBtn As Button In {btnComptaAnt, btnDescAnt, btnControlAnt, btnAsdRefDocAnt, btnImportAnt, btnCentreAnt, btnPreAnt, btnParAnt, btnNotaAnt}
            lBtn.Enabled = lHiHa
        Next
    End Sub

    ''' <summary>
    ''' A document (AsdControl) already posted to the same account may be a duplicate entry. Returns
    ''' True when the user chooses not to go on.
    ''' </summary>
    Private Function zCancelarPerDuplicitat() As Boolean
        If Trim(txtAsdControl.Text) = mClsAssentDet.AsdControl And Trim(txtAsdCompte.Text) = mClsAssentDet.AsdCompte Then Return False
        Dim lAssents As String = ""
        Using lConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            lConn.Open()
            Dim lCmd As New OleDbCommand("SELECT AssentCap.AscNúmero FROM AssentDet INNER JOIN AssentCap ON AssentDet.AsdIdCap = AssentCap.AscIdCap WHERE AsdCompte = ? AND AsdControl = ? AND AsdIdDet <> ?", lConn)
            lCmd.Parameters.AddWithValue("@AsdCompte", Trim(txtAsdCompte.Text))
            lCmd.Parameters.AddWithValue("@AsdControl", Trim(txtAsdControl.Text))
            lCmd.Parameters.AddWithValue("@AsdIdDet", mClsAssentDet.AsdIdDet)
            Using lRd As OleDbDataReader = lCmd.ExecuteReader()
                While lRd.Read()
                    lAssents &= "  " & lRd(0)
                End While
            End Using
        End Using
        If lAssents = "" Then Return False
        Dim lMsg As String = Replace(Trad("El document # ja consta en aquest compte als assentaments:{ES}El documento # ya consta en esta cuenta en los asientos:"), "#", Trim(txtAsdControl.Text))
        Return MsgBox(lMsg & lAssents & fCR(2) & Trad("Voleu continuar ?{ES}¿ Desea continuar ?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes
    End Function

    ''' <summary>
    ''' Writes the screen values into mClsAssentDet and saves it. A distribution row
    ''' {centre, budget code, budget item code, amount} overrides centre, budget, item and amount.
    ''' </summary>
    Private Sub wUpdatarAssentament(Optional xLinImport As Array = Nothing)
        Try
            With mClsAssentDet
                .AsdCompte = Trim(txtAsdCompte.Text)
                .AsdDH = Trim(txtAsdDH.Text)
                .AsdDescripció = Trim(txtAsdDescripció.Text)
                .AsdControl = Trim(txtAsdControl.Text)
                .AsdRefDocument = Trim(txtAsdRefDocument.Text)
                .AsdImport = IIf(Trim(txtAsdImport.Text) = "", 0, txtAsdImport.Text)
                If optDivisa.Checked Then
                    .AsdIdDivisa = Trim(txtAsdIdDivisa.Text)
                    .AsdImportDivisa = IIf(Trim(txtAsdImportDivisa.Text) = "", 0, txtAsdImportDivisa.Text)
                Else
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0
                End If
                .AsdCentreCost = Trim(txtAsdCentreCost.Text)
                .AsdVerificat = chkAsdVerificat.Checked
                .AsdnNota = lblAsdnNota.Text
                If xLinImport IsNot Nothing Then
                    .AsdCentreCost = xLinImport(0) & ""
                    .AsdImport = xLinImport(3)
                    Using lConn As New OleDbConnection(LaActual.CadenaConnexióReadOnly)
                        lConn.Open()
                        Dim lCmd As New OleDbCommand("Select PreId from Pressupost where PreCodi = ?", lConn)
                        lCmd.Parameters.AddWithValue("@PreCodi", xLinImport(1) & "")
                        .PreId = lCmd.ExecuteScalar() & ""
                        lCmd = New OleDbCommand("Select ParId from Partides where ParCodi = ?", lConn)
                        lCmd.Parameters.AddWithValue("@ParCodi", xLinImport(2) & "")
                        .PrePParId = lCmd.ExecuteScalar() & ""
                    End Using
                End If
                .Desar()
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the side and amount that balance the entry, counting every other line as saved.
    ''' Debit 100 against credit 40 on the other lines gives credit 60.
    ''' </summary>
    Private Sub zQuadre()
        Try
            Dim lDif As Double = mClsAssentCap.TotalDeure() - mClsAssentCap.TotalHaver()
            If mClsAssentDet.AsdDH = "D" Then lDif -= mClsAssentDet.AsdImport
            If mClsAssentDet.AsdDH = "H" Then lDif += mClsAssentDet.AsdImport
            lDif = Math.Round(lDif, 2)
            txtAsdDH.Text = IIf(lDif > 0, "H", "D")
            txtAsdImport.Text = Format(Math.Abs(lDif), "#,0.00")
            If optDivisa.Checked Then
                txtImportEuros.Text = txtAsdImport.Text
                zCalculaImports()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Local amount, currency amount and rate (currency units per local unit): the checked option
    ''' names the one calculated from the other two. 100 at a rate of 1.1 gives 110.
    ''' </summary>
    Private Sub zCalculaImports()
        Try
            Dim lNum = Function(xText As String) As Double
                           Return If(Trim(xText) = "", 0, CDbl(PuntToComa(xText, False)))
                       End Function
            Dim lEur As Double = lNum(txtImportEuros.Text)
            Dim lDiv As Double = lNum(txtAsdImportDivisa.Text)
            Dim lCanvi As Double = lNum(txtCanvi.Text)
            If optCanvi.Checked Then
                txtCanvi.Text = Format(Math.Round(Divideix(lDiv, lEur), 5), "#,0.00000")
                txtCanviInv.Text = Format(Math.Round(Divideix(lEur, lDiv), 5), "#,0.00000")
            ElseIf optImportDiv.Checked Then
                txtAsdImportDivisa.Text = Format(Math.Round(lEur * lCanvi, 2), "#,0.00")
            ElseIf optImportEur.Checked Then
                txtImportEuros.Text = Format(Math.Round(Divideix(lDiv, lCanvi), 2), "#,0.00")
            End If
            If optDivisa.Checked Then txtAsdImport.Text = txtImportEuros.Text
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaPressupost1_Click_1(sender As Object, e As EventArgs) Handles btnTriaPressupost1.Click
        zTriaPressupost1()
        wVisualitzarPressupost()
    End Sub

    Private Sub btnComptes_Click(sender As Object, e As EventArgs) Handles btnComptes.Click
        Dim lFrm As New frmComptes
        lFrm.ShowDialog()
        lFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Both note buttons open the note editor; the note goes there and back through pbTriatNota
    ''' and is saved with the line.
    ''' </summary>
    Private Sub btnNota_Click(sender As Object, e As EventArgs) Handles btnNota0.Click, btnNota1.Click
        Dim lFrm As New frmAssentamentEditNota
        pbTriatNota = lblAsdnNota.Text
        With lFrm
            .lblDiari.Text = lblDiari.Text
            .lblLínia.Text = lblLínia.Text
            .lblNúmero.Text = lblNúmero.Text
            .lblCompte.Text = txtAsdCompte.Text
            .lblNomCompte.Text = lblNomCompte.Text
            .ShowDialog()
            .Dispose()
        End With
        lblAsdnNota.Text = pbTriatNota & ""
        lblAsdnNota.Visible = lblAsdnNota.Text <> ""
        btnNota0.Visible = lblAsdnNota.Text = ""
        btnNota1.Visible = lblAsdnNota.Text <> ""
    End Sub

End Class
