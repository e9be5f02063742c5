Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proposes the whole numbering of the other ledger: from entry 1 to its last one.
    ''' </summary>
    Private Sub zMostraPrimerÚltimAnexa()
        txtNum0.Text = 1
        txtNum1.Text = LaAnexa.AssentamentÚltim(LaAnexa.DiariActiuId)(0)
    End Sub

    Private Sub optTot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTot.Click
        zActivarFrames()
    End Sub

    ''' <summary>
    ''' Runs the copy steps in order: masters first (accounts, centres, journals, fiscal data), then
    ''' the entries, whose new ids the ticked auxiliary records are linked to. A failing step clears
    ''' mProcedir and the steps after it are skipped.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        If Not mProcedir Then Exit Sub
        If MsgBox(Trad("Voleu annexionar les dades de{ES}Desea anexionar los datos de") & fCR(1) & LaAnexa.Camí & " ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        mResumFinal = ""
        btnAcceptar.Enabled = False
        Dim lPassos As New List(Of KeyValuePair(Of Boolean, Action)) From {
            New KeyValuePair(Of Boolean, Action)(True, AddressOf zComptes),
            New KeyValuePair(Of Boolean, Action)(LaActual.OpcióCostos And LaAnexa.OpcióCostos, AddressOf zCentres),
            New KeyValuePair(Of Boolean, Action)(LaAnexa.OpcióMultiDiari, AddressOf zDiaris),
            New KeyValuePair(Of Boolean, Action)(True, AddressOf zDadesFiscals),
            New KeyValuePair(Of Boolean, Action)(True, AddressOf zAssent),
            New KeyValuePair(Of Boolean, Action)(chkIva.Checked, AddressOf zIvaRep),
            New KeyValuePair(Of Boolean, Action)(chkIva.Checked, AddressOf zIvaSup),
            New KeyValuePair(Of Boolean, Action)(chkCob.Checked, AddressOf zVencimCobr),
            New KeyValuePair(Of Boolean, Action)(chkPag.Checked, AddressOf zVencimPaga),
            New KeyValuePair(Of Boolean, Action)(chkIRPF.Checked, AddressOf zIRPF),
            New KeyValuePair(Of Boolean, Action)(chkDonacions182.Checked, AddressOf zDonacions182),
            New KeyValuePair(Of Boolean, Action)(chkNotes.Checked, AddressOf zNotes)}
        For Each lPas In lPassos
            If Not mProcedir Then Exit For
            If lPas.Key Then lPas.Value.Invoke()
        Next
        Me.Cursor = Cursors.Default
        ToolStripProcesEnCurs.Text = ""
        If mProcedir Then
            MsgBox(Trad(201, "Procés finalitzat") & fCR(2) & mResumFinal)
        Else
            MsgBox(Trad(3.002, "Procés cancelat.") & fCR(2) & mResumFinal, MsgBoxStyle.Exclamation)
        End If
        mProcedir = False
    End Sub

End Class
