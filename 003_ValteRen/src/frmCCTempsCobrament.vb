' Lets the user pick an account and an invoice date range, then runs the ccTempsCobrament Crystal
' report for them in a viewer form. Load translates captions and fills the date boxes from the
' min/max invoice dates, which are kept in mMinMaxFacData. The account and date boxes open pickers
' with F1 or their buttons and normalise their text on losing focus. btnLlistar checks the dates,
' points every report table at the current database, passes the form values as report parameters
' and shows the viewer. Load must run before listing, because the listing falls back on the stored
' min/max dates.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCCTempsCobrament

    ''' <summary>
    ''' Two dates from LaActual.ccFacturesDataMinMax: index 0 fills the from-date and index 1 the
    ''' to-date, both on load and in btnLlistar.
    ''' </summary>
    Dim mMinMaxFacData() As Date

    Private Sub frmCCTempsCobrament_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter sends a Tab so focus moves to the next control. Setting Handled stops the key from
        ' being processed further.
        If e.KeyChar = vbCr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

        If e.KeyChar = Chr(27) Then Me.Close()
    End Sub

    Private Sub frmCCTempsCobrament_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Captions are translated only when the language is not "CA", and only for controls
            ' with a non-empty Tag. Children are scanned one level deep, and only inside controls
            ' whose name starts with "grp" in any case.
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each oControl In Me.Controls
                    If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
                    If LCase(Microsoft.VisualBasic.Left(oControl.name, 3)) = "grp" Then
                        For Each oFils In oControl.Controls
                            If oFils.tag <> "" Then oFils.text = Trad(oFils.tag, oFils.text, False)
                        Next
                    End If
                Next
            End If

            txtCompte.Text = ""
            ' An empty account means all accounts, so the label shows translation 113, "Tots".
            lblComDescripció.Text = Trad(113, "Tots", False)

            mMinMaxFacData = LaActual.ccFacturesDataMinMax
            txtFacDataA.Text = mMinMaxFacData(0)
            txtFacDataZ.Text = mMinMaxFacData(1)
        Catch ex As Exception
            MsgBox("frmCCLlistatEfectesClient_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        txtTriaCompte(Me.txtCompte, Me.lblComDescripció)
    End Sub

    Private Sub txtCompte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompte.KeyDown
        ' Key value 112 is F1, which opens the account picker.
        If e.KeyValue = 112 Then
            txtTriaCompte(Me.txtCompte, Me.lblComDescripció)
        End If
    End Sub

    Private Sub txtCompte_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompte.LostFocus
        ' The code is expanded first, so the empty test below runs on the expanded text.
        txtCompte.Text = ExpandirPunt(txtCompte.Text, LaActual.NivellMaxLong)
        If txtCompte.Text = "" Then
            lblComDescripció.Text = Trad(113, "Tots", False)
        Else
            Dim Client As New clsGwCompte
            Client.Carregar(LaActual, txtCompte.Text, Nothing)
            lblComDescripció.Text = Client.ComDescripció
        End If
    End Sub

    Private Sub txtFacDataA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacDataA.KeyDown
        If e.KeyValue = 112 Then
            xTxtTriaData(Me.txtFacDataA)
        End If
    End Sub

    Private Sub txtFacDataA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacDataA.LostFocus
        ' ComprovarDates returns the replacement text for the box, called here with True.
        txtFacDataA.Text = ComprovarDates(txtFacDataA, True)
    End Sub

    Private Sub btnCalendarA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarA.Click
        xTxtTriaData(Me.txtFacDataA)
    End Sub

    Private Sub txtFacDataZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacDataZ.KeyDown
        If e.KeyValue = 112 Then
            xTxtTriaData(Me.txtFacDataZ)
        End If
    End Sub

    Private Sub txtFacDataZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacDataZ.LostFocus
        txtFacDataZ.Text = ComprovarDates(txtFacDataZ, True)
    End Sub

    Private Sub btnCalendarZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarZ.Click
        xTxtTriaData(Me.txtFacDataZ)
    End Sub

    ''' <summary>
    ''' The picker starts at "430" when the box is empty, otherwise at the typed code. An empty
    ''' result resets the box to all accounts. A chosen code takes its description from
    ''' pbTriatCompteDescripció.
    ''' </summary>
    Private Sub txtTriaCompte(ByVal xTxtCodi As System.Windows.Forms.TextBox, ByVal xLblDescripció As System.Windows.Forms.Label)
        Dim sCompteMestre As String

        If xTxtCodi.Text = "" Then
            sCompteMestre = "430"
        Else
            sCompteMestre = xTxtCodi.Text
        End If

        sCompteMestre = TriaCompte(sCompteMestre)
        If sCompteMestre <> "" Then
            xTxtCodi.Text = sCompteMestre
            xLblDescripció.Text = pbTriatCompteDescripció
        Else
            xTxtCodi.Text = ""
            xLblDescripció.Text = Trad(113, "Tots", False)
        End If
    End Sub

    Private Sub xTxtTriaData(ByVal xControl As TextBox)
        ' The calendar starts at today unless the box already holds a parseable date. A result
        ' equal to Nothing (Date.MinValue) leaves the box unchanged.
        Dim dData As Date = Today.Date

        If IsDate(xControl.Text) Then dData = xControl.Text
        dData = Calendari(dData)

        If dData <> Nothing Then xControl.Text = dData
    End Sub

    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        ' Both boxes must parse as dates. The message uses the second text when the language is
        ' "CA" or "AN", and the first otherwise.
        If Not IsDate(txtFacDataA.Text) Or Not IsDate(txtFacDataZ.Text) Then
            MsgBox(IIf(LaActual.Idioma <> "CA" And LaActual.Idioma <> "AN", "Entre un intervalo correcto de fechas de factura", "Entreu un interval correcte de dates de factura"))
            txtFacDataA.Focus()
            Exit Sub
        End If

        Dim mfrmCR As frmCrViewer = Nothing
        Try
            mfrmCR = New frmCrViewer
            Me.Cursor = Cursors.WaitCursor

            Dim myTableLogonInfos As New TableLogOnInfos
            Dim ioTableLogonInfo As TableLogOnInfo = New TableLogOnInfo
            Dim myConnectionInfo As New ConnectionInfo

            ' The report file is loaded from the application's startup folder.
            mfrmCR.mCryRpt.Load(Application.StartupPath & "\ccTempsCobrament.rpt")

            With myConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            ' Every table in the report gets the same connection info, so it reads the database at
            ' LaActual.Camí.
            For Each ioTable As Object In mfrmCR.mCryRpt.Database.Tables
                ioTableLogonInfo = ioTable.LogOnInfo
                ioTableLogonInfo.ConnectionInfo = myConnectionInfo
                ioTable.ApplyLogOnInfo(ioTableLogonInfo)
            Next

            Call PasParamCR(mfrmCR.mCryRpt, "pIdioma", LaActual.Idioma)
            Call PasParamCR(mfrmCR.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' An empty account is sent as the marker "#TOTS#". The description parameter joins the
            ' code and the label text, e.g. "" & " " & "Tots" gives " Tots".
            Call PasParamCR(mfrmCR.mCryRpt, "pClient", IIf(txtCompte.Text = "", "#TOTS#", Trim(txtCompte.Text)))
            Call PasParamCR(mfrmCR.mCryRpt, "pDescrClient", txtCompte.Text & " " & lblComDescripció.Text)

            If txtFacDataA.Text = "" Then txtFacDataA.Text = mMinMaxFacData(0)
            Call PasParamCR(mfrmCR.mCryRpt, "pDataA", CDate(txtFacDataA.Text))
            If txtFacDataZ.Text = "" Then txtFacDataZ.Text = mMinMaxFacData(1)
            Call PasParamCR(mfrmCR.mCryRpt, "pDataZ", CDate(txtFacDataZ.Text))
            ' The checkbox decides whether the report is detailed.
            Call PasParamCR(mfrmCR.mCryRpt, "pDetallat", chkDetallat.Checked)

            With mfrmCR.CrystalReportViewer1
                ' The tool panel is hidden, then the report is bound and refreshed before the
                ' viewer is shown.
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = mfrmCR.mCryRpt
                .Refresh()
            End With

            mfrmCR.Text = mfrmCR.Text & ":  " & Me.Text

            ' The viewer is shown modelessly and is not disposed here when it succeeds.
            mfrmCR.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' On failure the report is closed and the viewer disposed, but only if the viewer had
            ' been created.
            If mfrmCR IsNot Nothing Then
                mfrmCR.mCryRpt.Close()
                mfrmCR.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
