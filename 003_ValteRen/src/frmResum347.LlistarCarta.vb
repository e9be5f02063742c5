' Prints the 347 summary letter for the rows ticked in the grid, using a Crystal Reports viewer.
' The click handler first checks that a letter language is chosen and that at least one row is
' ticked, then runs the edit-letter handler. It loads the report file from the application folder,
' points every report table at the temporary database path, passes language, date, letter texts
' and sort order as parameters, and shows the viewer window. Any exception is shown in a message
' box instead of being raised.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form

#Region " Codi generat pel Disseny de Windows Form "

    'Requerit pel Disseny de Windows Forms

#End Region

#Region "LlistarCarta"


    Private Sub btnLlistarCarta_Click(sender As System.Object, e As System.EventArgs) Handles btnLlistarCarta.Click
        Dim frm As New frmCrViewer
        Dim myTableLogOnInfos As New TableLogOnInfos
        Dim myTableLogOnInfo As New TableLogOnInfo
        Dim myConnectionInfo As New ConnectionInfo
        Dim MyTables As Tables
        Dim MyTable As Table

        Try
            If comboIdioma.Text = "" Then
                MsgBox(Trad(1039.301, "Escolliu l'idioma de la carta", False))
                Exit Sub
            End If

            Dim hiHaSeleccionat As Boolean
            hiHaSeleccionat = False
            ' Stops at the first ticked row, since only the presence of a selection matters.
            For Each Row As DataGridViewRow In dgv1.Rows
                If Row.Cells("R347_Selector").Value = True Then
                    hiHaSeleccionat = True
                    Exit For
                End If
            Next

            If Not hiHaSeleccionat Then
                MsgBox(Trad(1039.302, "No hi ha cap registre seleccionat", False))
                Exit Sub
            End If


            ' Runs the edit-letter handler with empty arguments before any report setup.
            Call btnEditarCarta_Click(Nothing, Nothing)

            ' Only DatabaseName is set, and this one ConnectionInfo is applied to each table
            ' below.
            With myConnectionInfo
                .DatabaseName = LaTemporal.Camí
            End With

            frm.mCryRpt.Load(Application.StartupPath & "\Carta347Net.rpt")
            MyTables = frm.mCryRpt.Database.Tables

            For Each MyTable In MyTables
                myTableLogOnInfo = MyTable.LogOnInfo
                myTableLogOnInfo.ConnectionInfo = myConnectionInfo
                MyTable.ApplyLogOnInfo(myTableLogOnInfo)
            Next

            ' pIdioma comes from LaActual.Idioma, not from comboIdioma.
            PasParamCR(frm.mCryRpt, "pIdioma", LaActual.Idioma)

            PasParamCR(frm.mCryRpt, "pData", dtpDataCarta.Value)
            ' The first two characters of the combo text choose the texts: "CA" gives the _CA
            ' values, and any other prefix gives _ES.
            PasParamCR(frm.mCryRpt, "pSalutació", IIf(Microsoft.VisualBasic.Left(comboIdioma.Text, 2) = "CA", pbCarta347Salutació_CA, pbCarta347Salutació_ES))
            PasParamCR(frm.mCryRpt, "pText1", IIf(Microsoft.VisualBasic.Left(comboIdioma.Text, 2) = "CA", pbCarta347Text_CA, pbCarta347Text_ES))
            PasParamCR(frm.mCryRpt, "pComiat", IIf(Microsoft.VisualBasic.Left(comboIdioma.Text, 2) = "CA", pbCarta347Comiat_CA, pbCarta347Comiat_ES))



            ' If none of these options is checked, pOrdenació is not set here.
            If optOrdenarClaveNomNif.Checked Then PasParamCR(frm.mCryRpt, "pOrdenació", "Clave")
            If optOrdenarNomClaveNif.Checked Then PasParamCR(frm.mCryRpt, "pOrdenació", "Nom")
            If optOrdenarNifNomClave.Checked Then PasParamCR(frm.mCryRpt, "pOrdenació", "Nif")
            If optOrdenarImport.Checked Then PasParamCR(frm.mCryRpt, "pOrdenació", "Import")


            With frm.CrystalReportViewer1
                .ToolPanelView = ToolPanelViewType.None
                .ReportSource = frm.mCryRpt
                .Refresh()
            End With

            frm.Text = frm.Text & ":  " & Me.Text

            frm.Show()


            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The message joins the form name, the handler name, fCR(2) and the exception text.
            MsgBox(Me.Name & "btnLlistarCarta_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


#End Region


End Class
