' Edits one bank-transfer detail line that is tied to a due payment item, and writes it back when
' the user leaves. Load restores the form's position and size, translates the control captions and
' hides the currency fields when currency is off. Shown then loads the record into mClsTransDet
' and fills the fields. The exit button copies the edited fields back and saves them. Both the
' exit button and leaving the amount field compare the amount with the due item's amount.
#Region " Imports "

Option Explicit On
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine

#End Region

Public Class frmTransferenciaBancariaDet
    ''' <summary>
    ''' The caller must set this before the form is shown, because Shown reads it once; zero loads
    ''' nothing and leaves the fields as designed.
    ''' </summary>
    Public mTrBnDetId As Long
    Private mPrimeraActivació As Boolean = True
    ''' <summary>
    ''' Holds the record and its due item from Shown until the exit button writes the edited values
    ''' back into it and saves.
    ''' </summary>
    Private mClsTransDet As New clsGWTransferBancDet
    Private mConn As New OleDb.OleDbConnection

#Region "Form Events"
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            If mConn.State Then mConn.Close()
            FormSettingsDesar(Name, Left, Top, Width, Height)
        Catch ex As Exception : MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation) : End Try
    End Sub

    Private Sub me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Top = FormSettingTop(Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Name, Size.Height, MinimumSize.Height, pbYmax)

            ' Translation reaches top-level controls and one level inside controls whose name
            ' starts with "grp" in any case; controls nested deeper keep their text. A control
            ' with an empty Tag is left as it is.
            For Each oControl In Me.Controls
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
                If LCase(Strings.Left(oControl.name, 3)) = "grp" Then
                    For Each oControl2 In oControl.Controls
                        If oControl2.tag <> "" Then oControl2.text = Trad(oControl2.tag, oControl2.text, False)
                    Next
                End If
            Next
            '==================================================== Configuració general de l'aplicació
            txtVenPagImportDivisa.Visible = LaActual.OpcióDivisa
            ' Together with the line above, the currency amount, currency code and their label
            ' show only when OpcióDivisa is on.
            txtVenPagDivisa.Visible = LaActual.OpcióDivisa
            lblImportDiv.Visible = LaActual.OpcióDivisa
        Catch ex As Exception : MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation) : End Try
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mPrimeraActivació = False
        ' The Long is tested as a Boolean, so any nonzero id loads the record.
        If mTrBnDetId Then
            With mClsTransDet
                .Carregar(LaActual, mTrBnDetId)
                With .ClsVencimPaga
                    txtVenPagId.Text = .VenPagId
                    txtVenPagData.Text = .VenPagData
                    txtVenPagVenciment.Text = .VenPagVenciment
                    txtVenPagProveidor.Text = .VenPagProveidor
                    lblComDescripció.Text = .ComDescripció
                    lblComNif.Text = .ComNif
                    txtVenPagBanc.Text = .VenPagBanc
                    ' The "#,0.00" format always gives two decimals, with separators from the
                    ' current culture: 1234.5 shows as 1,234.50 under an English culture.
                    txtVenPagImport.Text = Format(.VenPagImport, "#,0.00")
                    txtVenPagImportDivisa.Text = Format(.VenPagImportDivisa, "#,0.00")
                    txtVenPagDivisa.Text = Format(.VenPagDivisa, "")
                    txtVenPagControl.Text = .VenPagControl
                    txtVenPagDataSituació.Text = .VenPagDataSituació
                    txtVenPagSituació.Text = .VenPagSituació
                End With

                With mClsTransDet
                    txtTrBnDetBic.Text = .TrBnDetBIC
                    txtTrBnDetConcepte.Text = .TrBnDetConcepte
                    txtTrBnDetIban.Text = .TrBnDetIBAN
                    txtTrBnDetImport.Text = Format(.TrBnDetImport, "#,0.00")
                    ' The red background flags an amount that differs from the due item. Leaving
                    ' the field sets the colour again.
                    If .TrBnDetImport <> .ClsVencimPaga.VenPagImport Then txtTrBnDetImport.BackColor = Color.Red
                    txtTrBnDetNom.Text = .TrBnDetNom
                End With
            End With
        End If
    End Sub

#End Region 'Form Events

#Region "Accions Dels Controls"

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        With mClsTransDet
            ' If the amounts differ, anything but OK leaves the form open and saves nothing.
            If txtTrBnDetImport.Text <> .ClsVencimPaga.VenPagImport Then
                Dim oMSG As String = Trad("L'import no quadra amb el de l'efecte de cartera.{ES}El importe no cuadra con el del efecto de cartera", "", False)
                If MsgBox(oMSG, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) <> MsgBoxResult.Ok Then Exit Sub
            End If

            .TrBnDetBIC = txtTrBnDetBic.Text
            .TrBnDetConcepte = txtTrBnDetConcepte.Text
            .TrBnDetIBAN = txtTrBnDetIban.Text
            .TrBnDetImport = txtTrBnDetImport.Text
            .TrBnDetNom = txtTrBnDetNom.Text
            ' The form closes only when Desar reports success; otherwise it stays open with the
            ' edits still in the fields.
            If .Desar(LaActual, mTrBnDetId) Then Me.Close()
        End With
    End Sub

    Private Sub txtTrBnDetImport_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrBnDetImport.LostFocus
        ' The text is rewritten by PuntToComa before the comparison, so the red flag and a later
        ' save both use the rewritten value.
        txtTrBnDetImport.Text = PuntToComa(txtTrBnDetImport.Text, True)
        ' The red flag is set here when the amounts differ, and cleared when they match.
        If txtTrBnDetImport.Text <> mClsTransDet.ClsVencimPaga.VenPagImport Then txtTrBnDetImport.BackColor = Color.Red Else txtTrBnDetImport.ResetBackColor()
    End Sub

#End Region 'Accions Dels Controls

End Class
