' Event handlers for a form that imports invoices from an Excel workbook. The user types, in text
' boxes, which column holds each field. Clicking the preview picture checks the typed path and
' then opens the workbook. Every column box hands itself to zVerificarCodiCol when it loses focus,
' so the same check runs for the header fields, the Compte/CCost/Import lines and the Iva lines.
' The CliProNif column box also decides whether grpDadesFiscals is shown.
Imports System.IO
Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

#Region " Codi del Formulari "

    ''' <summary>
    ''' An empty path does nothing and shows no message. Only a typed path that is not found reaches
    ''' the warning.
    ''' </summary>
    Private Sub pictVeureDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictVeureDocument.Click
        If txtArxiuExcelCamí.Text <> "" Then
            ' File.Exists also returns False for a malformed path or one the process cannot read.
            ' Those cases therefore get the same "file does not exist" message instead of an
            ' exception.
            If File.Exists(txtArxiuExcelCamí.Text) Then
                ' ObrirAmbElSistema with a file path opens it in the program associated with its
                ' extension. The form does not wait for that program or close the file afterwards.
                ObrirAmbElSistema(txtArxiuExcelCamí.Text)
            Else
                ' The text comes from Trad, which is given a fixed number, the Catalan wording and
                ' False. Its result is shown in a plain message box.
                MsgBox(Trad(9010.002, "L'arxiu no existeix.", False))
            End If
        End If
    End Sub

#End Region

#Region " Validacions amb SQL "

#Region " Controls de Capçalera "


    ''' <summary>
    ''' Each handler below only passes its own text box to zVerificarCodiCol. Any change to how a
    ''' column entry is checked belongs there. A new column box is checked only if it gets its own
    ''' LostFocus handler wired the same way.
    ''' </summary>
    Private Sub txtColNúmFra_LostFocus(sender As Object, e As EventArgs) Handles txtColNúmFra.LostFocus
        zVerificarCodiCol(txtColNúmFra)
    End Sub

    Private Sub txtColSèrie_LostFocus(sender As Object, e As EventArgs) Handles txtColSèrie.LostFocus
        zVerificarCodiCol(txtColSèrie)
    End Sub

    Private Sub txtColDataAss_LostFocus(sender As Object, e As EventArgs) Handles txtColDataAss.LostFocus
        zVerificarCodiCol(txtColDataAss)
    End Sub

    Private Sub txtColDataFra_LostFocus(sender As Object, e As EventArgs) Handles txtColDataFra.LostFocus
        zVerificarCodiCol(txtColDataFra)
    End Sub

    Private Sub txtColCliProCompte_LostFocus(sender As Object, e As System.EventArgs) Handles txtColCliProCompte.LostFocus
        zVerificarCodiCol(txtColCliProCompte)
    End Sub

    Private Sub txtColCliProNom_LostFocus(sender As Object, e As EventArgs) Handles txtColCliProNom.LostFocus
        zVerificarCodiCol(txtColCliProNom)
    End Sub

    Private Sub txtColCliProNif_LostFocus(sender As Object, e As EventArgs) Handles txtColCliProNif.LostFocus
        zVerificarCodiCol(txtColCliProNif)
    End Sub

    ''' <summary>
    ''' This runs on every keystroke and whenever code sets the text, not only when the box loses
    ''' focus. Trim makes a box holding only spaces count as empty: "  " hides grpDadesFiscals,
    ''' while "F" shows it. This handler does not check the column; the LostFocus handler above
    ''' does.
    ''' </summary>
    Private Sub txtColCliProNif_TextChanged(sender As Object, e As EventArgs) Handles txtColCliProNif.TextChanged
        grpDadesFiscals.Visible = Trim(txtColCliProNif.Text) <> ""
    End Sub

    Private Sub txtColDescripció_LostFocus(sender As Object, e As EventArgs) Handles txtColDescripció.LostFocus
        zVerificarCodiCol(txtColDescripció)
    End Sub

    Private Sub txtColTotalFra_LostFocus(sender As Object, e As EventArgs) Handles txtColTotalFra.LostFocus
        zVerificarCodiCol(txtColTotalFra)
    End Sub

    Private Sub txtColDataVencim_LostFocus(sender As Object, e As EventArgs) Handles txtColDataVencim.LostFocus
        zVerificarCodiCol(txtColDataVencim)
    End Sub

    Private Sub txtColIBAN_LostFocus(sender As Object, e As EventArgs) Handles txtColIBAN.LostFocus
        zVerificarCodiCol(txtColIBAN)
    End Sub

    Private Sub txtColCarrer_LostFocus(sender As Object, e As EventArgs) Handles txtColCarrer.LostFocus
        zVerificarCodiCol(txtColCarrer)
    End Sub

    Private Sub txtColPoblació_LostFocus(sender As Object, e As EventArgs) Handles txtColPoblació.LostFocus
        zVerificarCodiCol(txtColPoblació)
    End Sub

    Private Sub txtColCodiPostal_LostFocus(sender As Object, e As EventArgs) Handles txtColCodiPostal.LostFocus
        zVerificarCodiCol(txtColCodiPostal)
    End Sub

    Private Sub txtColPaís_LostFocus(sender As Object, e As EventArgs) Handles txtColPaís.LostFocus
        zVerificarCodiCol(txtColPaís)
    End Sub
#End Region

#Region " Controls de Venciment/Comptable "
    ''' <summary>
    ''' The suffix 0, 1 or 2 marks one of three lines, each with a VenComCompte, a CCost and a
    ''' VenComImport column box. Every box in all three lines gets the same check as the header
    ''' boxes.
    ''' </summary>
    Private Sub txtColVenComCompte0_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComCompte0.LostFocus
        zVerificarCodiCol(txtColVenComCompte0)
    End Sub

    Private Sub txtColCCost0_LostFocus(sender As Object, e As EventArgs) Handles txtColCCost0.LostFocus
        zVerificarCodiCol(txtColCCost0)
    End Sub

    Private Sub txtColVenComImport0_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComImport0.LostFocus
        zVerificarCodiCol(txtColVenComImport0)
    End Sub

    Private Sub txtColVenComCompte1_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComCompte1.LostFocus
        zVerificarCodiCol(txtColVenComCompte1)
    End Sub

    Private Sub txtColCCost1_LostFocus(sender As Object, e As EventArgs) Handles txtColCCost1.LostFocus
        zVerificarCodiCol(txtColCCost1)
    End Sub

    Private Sub txtColVenComImport1_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComImport1.LostFocus
        zVerificarCodiCol(txtColVenComImport1)
    End Sub

    Private Sub txtColVenComCompte2_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComCompte2.LostFocus
        zVerificarCodiCol(txtColVenComCompte2)
    End Sub

    Private Sub txtColCCost2_LostFocus(sender As Object, e As EventArgs) Handles txtColCCost2.LostFocus
        zVerificarCodiCol(txtColCCost2)
    End Sub

    Private Sub txtColVenComImport2_LostFocus(sender As Object, e As EventArgs) Handles txtColVenComImport2.LostFocus
        zVerificarCodiCol(txtColVenComImport2)
    End Sub
#End Region

#Region " Controls d'IVA "
    ''' <summary>
    ''' The Iva boxes follow the same pattern. Suffixes 0 to 2 give three sets of Compte, Base, Perc
    ''' and Quota column boxes, each checked on losing focus.
    ''' </summary>
    Private Sub txtColIvaCompte0_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaCompte0.LostFocus
        zVerificarCodiCol(txtColIvaCompte0)
    End Sub

    Private Sub txtColIvaBase0_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaBase0.LostFocus
        zVerificarCodiCol(txtColIvaBase0)
    End Sub

    Private Sub txtColIvaPerc0_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaPerc0.LostFocus
        zVerificarCodiCol(txtColIvaPerc0)
    End Sub

    Private Sub txtColIvaQuota0_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaQuota0.LostFocus
        zVerificarCodiCol(txtColIvaQuota0)
    End Sub

    ''' <summary>
    ''' Unlike the rest of this region, this box has no line suffix and is the only single box among
    ''' the Iva columns. It still goes through the same zVerificarCodiCol check.
    ''' </summary>
    Private Sub txtColIvaClave_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaClave.LostFocus
        zVerificarCodiCol(txtColIvaClave)
    End Sub

    Private Sub txtColIvaCompte1_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaCompte1.LostFocus
        zVerificarCodiCol(txtColIvaCompte1)
    End Sub

    Private Sub txtColIvaBase1_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaBase1.LostFocus
        zVerificarCodiCol(txtColIvaBase1)
    End Sub

    Private Sub txtColIvaPerc1_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaPerc1.LostFocus
        zVerificarCodiCol(txtColIvaPerc1)
    End Sub

    Private Sub txtColIvaQuota1_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaQuota1.LostFocus
        zVerificarCodiCol(txtColIvaQuota1)
    End Sub

    Private Sub txtColIvaCompte2_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaCompte2.LostFocus
        zVerificarCodiCol(txtColIvaCompte2)
    End Sub

    Private Sub txtColIvaBase2_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaBase2.LostFocus
        zVerificarCodiCol(txtColIvaBase2)
    End Sub

    Private Sub txtColIvaPerc2_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaPerc2.LostFocus
        zVerificarCodiCol(txtColIvaPerc2)
    End Sub

    ''' <summary>
    ''' This is the last column box in the form's code. Every box above has its own handler, and
    ''' none share one through a multi-control Handles clause.
    ''' </summary>
    Private Sub txtColIvaQuota2_LostFocus(sender As Object, e As EventArgs) Handles txtColIvaQuota2.LostFocus
        zVerificarCodiCol(txtColIvaQuota2)
    End Sub

#End Region

#End Region

End Class
