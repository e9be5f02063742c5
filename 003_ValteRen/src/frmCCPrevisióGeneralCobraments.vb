' Sets up and launches a collections forecast report. Users pick an account range, a due-date
' range and which bill situations to include. The listing first rewrites derived bank and cheque
' columns on every ccCartera row, then opens the report in a viewer with those choices passed as
' parameters. The two account boxes share txtTriaCompte, and the two date boxes share
' xTxtTriaData. Dates loaded into mMinMaxVnc at load time fill any date box left empty.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCCPrevisióGeneralCobraments
    ''' <summary>
    ''' Two dates from LaActual.ccEfectesVencimentMinMax: index 0 starts the due-date range and
    ''' index 1 ends it, used when the date boxes are empty.
    ''' </summary>
    Private mMinMaxVnc(1) As Date

    Private Sub frmCCPrevisióGeneralCobraments_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next control as Tab would, and is marked handled so no other control
        ' acts on it; Escape closes the form.
        If e.KeyChar = vbCr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Private Sub frmCCPrevisióGeneralCobraments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cSit() As String
        Try
            'traducció
            If pbIdiomaActual <> "CA" Then
                If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)
                For Each c In Me.Controls
                    If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                    If LCase(Strings.Left(c.name, 3)) = "grp" Then
                        For Each cc In c.Controls
                            If cc.tag <> "" Then cc.text = Trad(cc.tag, cc.text, False)
                        Next
                    End If
                Next
            End If

            ' An empty account box means no limit on that end, so its label shows the translated
            ' "Tots".
            txtCompteA.Text = ""
            lblComDescripcióA.Text = Trad(113, "Tots", False)
            txtCompteZ.Text = ""
            lblComDescripcióZ.Text = Trad(113, "Tots", False)

            mMinMaxVnc = LaActual.ccEfectesVencimentMinMax
            txtVencimentA.Text = mMinMaxVnc(0)
            txtVencimentZ.Text = mMinMaxVnc(1)

            ' Each situation string replaces the text of the checkbox whose text starts with the
            ' same first character; if two strings share a first character, the later one wins.
            cSit = LaActual.ccEfectesSituacions()
            For Each s In cSit
                If Strings.Left(chkPendent.Text, 1) = Strings.Left(s, 1) Then chkPendent.Text = s
                If Strings.Left(chkGestióCobr.Text, 1) = Strings.Left(s, 1) Then chkGestióCobr.Text = s
                If Strings.Left(chkDescomptat.Text, 1) = Strings.Left(s, 1) Then chkDescomptat.Text = s
                If Strings.Left(chkCobrat.Text, 1) = Strings.Left(s, 1) Then chkCobrat.Text = s
                If Strings.Left(chkAgrupat.Text, 1) = Strings.Left(s, 1) Then chkAgrupat.Text = s
                If Strings.Left(chkAnulat.Text, 1) = Strings.Left(s, 1) Then chkAnulat.Text = s
            Next
        Catch ex As Exception
            MsgBox("frmCCPrevisióGeneralCobraments_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaCompteA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteA.Click
        txtTriaCompte(txtCompteA, lblComDescripcióA)
    End Sub

    Private Sub txtCompteA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompteA.KeyDown
        If e.KeyValue = Keys.F1 Then
            txtTriaCompte(txtCompteA, lblComDescripcióA)
        End If
    End Sub

    Private Sub txtCompteA_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompteA.LostFocus
        Dim xCompte As clsGwCompte
        ' The code passes through ExpandirPunt before lookup; if the result is empty, that end of
        ' the range goes back to "all".
        txtCompteA.Text = modValteRen.ExpandirPunt(txtCompteA.Text, LaActual.NivellMaxLong)
        If txtCompteA.Text = "" Then
            lblComDescripcióA.Text = Trad(113, "Tots", False) 'Tot
        Else
            ' The label shows whatever ComDescripció holds after Carregar loads the code.
            xCompte = New clsGwCompte
            xCompte.Carregar(LaActual, txtCompteA.Text, Nothing)
            lblComDescripcióA.Text = xCompte.ComDescripció
        End If
    End Sub

    Private Sub btnTriaCompteZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCompteZ.Click
        txtTriaCompte(txtCompteZ, lblComDescripcióZ)
    End Sub

    Private Sub txtCompteZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCompteZ.KeyDown
        If e.KeyValue = Keys.F1 Then
            txtTriaCompte(txtCompteZ, lblComDescripcióZ)
        End If
    End Sub

    Private Sub txtCompteZ_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompteZ.LostFocus
        Dim xCompte As clsGwCompte
        ' Mirrors txtCompteA_LostFocus for the upper end of the account range.
        txtCompteZ.Text = modValteRen.ExpandirPunt(txtCompteZ.Text, LaActual.NivellMaxLong)
        If txtCompteZ.Text = "" Then
            lblComDescripcióZ.Text = Trad(113, "Tots", False) 'Tot
        Else
            xCompte = New clsGwCompte
            xCompte.Carregar(LaActual, txtCompteZ.Text, Nothing)
            lblComDescripcióZ.Text = xCompte.ComDescripció
        End If
    End Sub
    '===
    '===DE LA FORMA
    '===
    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        Dim frmQ As frmCrViewer
        Dim qStr As String
        Dim cn As OleDbConnection = Nothing
        Dim daF As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim mLong As Long


        Try

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            frmQ = New frmCrViewer()

            '==
            'Primer actualitzem CarCryRepBanc
            '==
            cn = New OleDbConnection(LaActual.CadenaConnexió)
            ' The connection is used only for the update below and is closed before the report
            ' loads.
            cn.Open()

            ' No WHERE clause, and ccCartera sits on the preserved side of every outer join, so
            ' each bill row is rewritten. The bank takes the first non-empty value of the
            ' discount, remittance and collection-management headers. For example, a bill with no
            ' discount bank but a remittance bank gets the remittance bank. The cheque fields come
            ' from the cheque linked to the bill's collection header.
            qStr = "UPDATE (ccGesCobCap RIGHT JOIN ccGesCobDet ON ccGesCobCap.GesCobCapId = ccGesCobDet.GesCobDetRemesa) RIGHT JOIN (ccDescCap RIGHT JOIN ((ccCobrCap LEFT JOIN ccXecs ON ccCobrCap.CobrCapXec = ccXecs.XecId) RIGHT JOIN (ccRemCap RIGHT JOIN (((ccCartera LEFT JOIN ccRemDet ON ccCartera.CarId = ccRemDet.RemDetEfecte) LEFT JOIN ccCobrDet ON ccCartera.CarId = ccCobrDet.CobrDetEfecte) LEFT JOIN ccDescDet ON ccCartera.CarId = ccDescDet.DescDetEfecte) ON ccRemCap.RemCapId = ccRemDet.RemDetRemesa) ON ccCobrCap.CobrCapId = ccCobrDet.CobrDetCobrament) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa) ON ccGesCobDet.GesCobDetEfecte = ccCartera.CarId SET ccCartera.CarCryRepBanc = IIf(Len([DescCapBanc])<>0,[DescCapBanc],IIf(Len([RemCapBanc])<>0,[RemCapBanc],[GesCobCapBanc])), ccCartera.CarCryRepXecDataValor = [XecDataValor], ccCartera.CarCryRepXecBanc = [XecBanc], ccCartera.CarCryRepXecImport = [XecImport]"

            daF = New OleDbDataAdapter
            cmd = New OleDbCommand(qStr, cn)
            daF.UpdateCommand = cmd

            mLong = daF.UpdateCommand.ExecuteNonQuery()

            cn.Close()

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            '==
            'Carreguem informe
            '==
            Dim myConnection As ConnectionInfo
            Dim myTableLogOnInfo As TableLogOnInfo
            Dim myTableLogOnInfos As TableLogOnInfos
            Dim myTable As CrystalDecisions.CrystalReports.Engine.Table

            myTableLogOnInfos = New TableLogOnInfos
            myTableLogOnInfo = New TableLogOnInfo
            myConnection = New ConnectionInfo

            '== Carreguem el informe
            frmQ.mCryRpt.Load(Application.StartupPath & "\ccPrevisioGeneral.rpt")

            'Pas de paràmetres
            With myConnection
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With
            For Each myTable In frmQ.mCryRpt.Database.Tables
                myTableLogOnInfo = myTable.LogOnInfo
                myTableLogOnInfo.ConnectionInfo = myConnection
                myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Next
            'pas dels paràmetres
            PasParamCR(frmQ.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frmQ.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' An empty account box is sent as the marker "#TOTS#", otherwise the trimmed code; the
            ' description parameters join code and label text.
            PasParamCR(frmQ.mCryRpt, "pClient0", IIf(txtCompteA.Text = "", "#TOTS#", Trim(txtCompteA.Text)))
            PasParamCR(frmQ.mCryRpt, "pDescrClient0", txtCompteA.Text & " " & lblComDescripcióA.Text)
            PasParamCR(frmQ.mCryRpt, "pClient1", IIf(txtCompteZ.Text = "", "#TOTS#", Trim(txtCompteZ.Text)))
            PasParamCR(frmQ.mCryRpt, "pDescrClient1", txtCompteZ.Text & " " & lblComDescripcióZ.Text)

            ' One boolean per situation checkbox; the parameter name ends in that situation's
            ' letter.
            PasParamCR(frmQ.mCryRpt, "pSit_", chkPendent.Checked)
            PasParamCR(frmQ.mCryRpt, "pSitD", chkDescomptat.Checked)
            PasParamCR(frmQ.mCryRpt, "pSitC", chkCobrat.Checked)
            PasParamCR(frmQ.mCryRpt, "pSitZ", chkAnulat.Checked)
            PasParamCR(frmQ.mCryRpt, "pSitG", chkGestióCobr.Checked)
            PasParamCR(frmQ.mCryRpt, "pSit@", chkAgrupat.Checked)

            ' Empty date boxes are refilled with the loaded minimum and maximum before conversion,
            ' so leaving one blank covers the whole range; text that CDate cannot convert raises
            ' an error that the catch block reports.
            If txtVencimentA.Text = "" Then txtVencimentA.Text = mMinMaxVnc(0)
            PasParamCR(frmQ.mCryRpt, "pVencimentA", CDate(txtVencimentA.Text))
            If txtVencimentZ.Text = "" Then txtVencimentZ.Text = mMinMaxVnc(1)
            PasParamCR(frmQ.mCryRpt, "pVencimentZ", CDate(txtVencimentZ.Text))

            'visualitem el report
            With frmQ.CrystalReportViewer1
                ' The viewer's tool panel is hidden, and the report is bound and refreshed before
                ' the form is shown without blocking this one.
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frmQ.mCryRpt
                .Refresh()
            End With

            frmQ.Text &= ":  " & Me.Text
            frmQ.Show()

            Me.Cursor = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' On any failure, the connection is disposed if it was created, and the cursor is
            ' restored before the message appears.
            If cn IsNot Nothing Then cn.Dispose()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    '===
    '===dates
    '===
    Private Sub txtVencimentA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVencimentA.KeyDown
        If e.KeyValue = Keys.F1 Then
            'Tecla F1
            xTxtTriaData(txtVencimentA)
        End If
    End Sub

    Private Sub txtVencimentA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentA.LostFocus
        ' Leaving the box replaces its text with what ComprovarDates returns for it.
        txtVencimentA.Text = ComprovarDates(txtVencimentA, True)
    End Sub

    Private Sub btnCalendarA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarA.Click
        xTxtTriaData(txtVencimentA)
    End Sub

    Private Sub txtVencimentZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVencimentZ.KeyDown
        If e.KeyValue = Keys.F1 Then
            'Tecla F1
            xTxtTriaData(txtVencimentZ)
        End If
    End Sub

    Private Sub txtVencimentZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVencimentZ.LostFocus
        ' Same handling as txtVencimentA_LostFocus, for the end of the range.
        txtVencimentZ.Text = ComprovarDates(txtVencimentZ, True)
    End Sub

    Private Sub btnCalendarZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalendarZ.Click
        xTxtTriaData(txtVencimentZ)
    End Sub
    '===
    '===fUNCIONS
    '===
    Private Sub txtTriaCompte(ByVal xTxtCodi As TextBox, ByVal xLblDescripció As Label)
        Dim mCompte As String
        If xTxtCodi.Text = "" Then
            mCompte = "430"
        Else
            mCompte = xTxtCodi.Text
        End If
        mCompte = TriaCompte(mCompte)
        If mCompte <> "" Then
            xTxtCodi.Text = mCompte
            xLblDescripció.Text = pbTriatCompteDescripció
        Else
            xTxtCodi.Text = ""
            xLblDescripció.Text = Trad(113, "Tots", False)
        End If
    End Sub

    ''' <summary>
    ''' The calendar opens at today's date, or at the box's date if it already holds a valid one. A
    ''' default Date result from Calendari leaves the box unchanged.
    ''' </summary>
    Private Sub xTxtTriaData(ByVal xControl As TextBox)
        Dim mData As Date
        mData = Today.Date
        If IsDate(xControl.Text) Then mData = CDate(xControl.Text)
        mData = Calendari(mData)
        If mData = Nothing Then Exit Sub
        xControl.Text = mData
    End Sub
End Class
