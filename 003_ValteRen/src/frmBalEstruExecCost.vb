' Builds and prints a structured cost-centre balance. The form lists the balance layouts from
' EstruBalCapC, fourteen periods and the operational cost centres. The listing button turns the
' chosen layout into one set of rows per selected centre in the temporary database: account lines
' are expanded, with wildcard codes matched through zCodiBo, and written through LaTemporal. Those
' rows are then read back in Id order so that amounts, manual entries and nested subtotals can be
' filled in and saved row by row, and the filled table feeds a Crystal report shown in
' frmCrViewer. Command-line options set the starting period, preselect all centres and make
' closing the form end the application.
#Region " Imports "

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Data.OleDb

#End Region

Public Class frmBalEstruExecCost

#Region " Declaracions "

    Public mEstrCapId As Integer = 0
    ''' <summary>
    ''' Read-only connection opened in Load and kept open for the form's lifetime. The header,
    ''' detail and centre queries and the cost-centre loads in the calculation all run through it,
    ''' and FormClosed disposes it.
    ''' </summary>
    Private mConnexió As OleDbConnection
    Private mConnexióB As OleDbConnection        ' per escriure
    ''' <summary>
    ''' Adapter and table for the balance layout headers. The table is the DataSource of dgv, so the
    ''' current row's EstrCapCId picks the layout that btnLlistar lists.
    ''' </summary>
    Private mCapAdapt As OleDbDataAdapter
    Private mCapTable As DataTable

    Private mPrimeraActivació As Boolean

    Dim mCapSel As String
    Dim mTancar As Boolean

#End Region

#Region " Form_ "

    ''' <summary>
    ''' Unticks the menu entry that opened this form. When the form was started with a first
    ''' command-line option, closing it also sets the global close flag and ends the whole
    ''' application.
    ''' </summary>
    Private Sub frmBalEstruExecCost_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        modValteRen.pbfrmMenúGeneral.mnuLlistatsBalançosEstructuratsCost.Checked = False
        If pbComLinArgOpció1 <> "" Then
            pbTancarSenseCondicions = True
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Releases the read connection opened in Load; the temporary database connection is managed
    ''' separately through LaTemporal.
    ''' </summary>
    Private Sub frmBalEstruExecCost_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If mConnexió IsNot Nothing Then mConnexió.Dispose()
    End Sub

    Private Sub frmBalEstruExecCost_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '
        ' Intenta obrir les bases de dades del Balanç estructurat de capçaleres
        '
        ' Crea una taula amb la informació de Capçaleres
        '
        ' Inicialitza la tanca de activació inicial
        '
        mPrimeraActivació = True
        '
        ' Crea la cadena de connexió amb la base de dades principal
        '
        mConnexió = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        ' The connection is opened once here instead of per query, so every adapter filled in this
        ' form finds it already open.
        mConnexió.Open()
        '
        ' Crea taula de Capçaleres
        '
        mCapSel = "Select * From EstruBalCapC Order by EstrCapCId"
        mCapAdapt = New OleDbDataAdapter(mCapSel, mConnexió)
        mCapTable = New DataTable()
        mCapAdapt.Fill(mCapTable)
        '
        ' Posa unes variables amb els valors del Idioma
        '
        If pbIdiomaActual <> "CA" Then
            ' Translation runs only when the current language is not CA. Each control with a
            ' non-empty Tag gets its text from Trad, and the existing text is passed in as well.
            If Me.Tag <> "" Then Me.Text = modGemWinComú.Trad(Me.Tag, Me.Text, False)
            ' Only one nesting level is handled: children of a control whose name starts with
            ' groupbox, compared in lower case. Controls in deeper or differently named containers
            ' keep their text.
            For Each ctl As Object In Me.Controls
                If ctl.tag <> "" Then ctl.text = modGemWinComú.Trad(ctl.tag, ctl.text, False)
                '--- Pels controls dins de GroupBox -------------------------------------------------------------------
                If LCase(Strings.Left(ctl.name, 8)) = "groupbox" Then
                    For Each ctl2 As Object In ctl.Controls
                        If ctl2.tag <> "" Then ctl2.text = modGemWinComú.Trad(ctl2.tag, ctl2.text, False)
                    Next
                End If
            Next
        End If
        '
        ' Inicialitza els camps i propietats del DataGridView
        '
        With dgv
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = mCapTable
            .RowHeadersWidth = 25
            .ColumnHeadersVisible = False
        End With
        ' Select * decides which columns the grid generates, so EstruBalCapC must have these two
        ' fields. If a lookup returns Nothing, the With block throws while the form is loading.
        With dgv.Columns("EstrCapCId")
            .Width = 30
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgv.Columns("EstrCapCDescripció")
            .Width = 200
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        '
        ' Inicialitza els períodes
        '
        Dim j As Integer = 1
        ' Adds fourteen entries, indices 0 to 13, each shown as the index, a dash and the
        ' upper-case period name. The selected index is later used directly as the period index
        ' into CenDeure and CenHaver.
        Do
            ListPeriodes.Items.Add(j - 1 & " - " & UCase(LaActual.Periodes(j - 1)))
            j += 1
        Loop While j <= 14
        '
        ' Inicialitza el Període depenent de si hi ha LinArgInicial
        '
        If pbComLinArgOpció1 <> "" Then
            ' The first command-line option is read as a month number and mapped to its period
            ' with MesToPer. Without the option, the current month decides the period.
            ListPeriodes.SelectedIndex = LaActual.MesToPer(CInt(pbComLinArgOpció1))
        Else
            ListPeriodes.SelectedIndex = LaActual.MesToPer(Today.Month)
        End If
        '
        ' Inicialitza la Data d'impressió
        '
        DateTimePicker1.Value = pbDataImpressió
        '
        ' Carrega diccionari dels centres permesos
        '
        Dim wSel As String
        Dim wDad As OleDbDataAdapter
        Dim wTab As DataTable

        ' Only codes exactly LongitudCentreCostOperatiu characters long are listed. The grid
        ' therefore shows the centres themselves, not the longer centre-plus-account codes that
        ' begin with them.
        wSel = "Select CenCodi, CenDescripció From Centres Where Len(CenCodi)=" & LaActual.LongitudCentreCostOperatiu
        wDad = New OleDbDataAdapter(wSel, mConnexió)
        wTab = New DataTable
        wDad.Fill(wTab)

        With dgvCentres
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = wTab
            .RowHeadersWidth = 25
            .ColumnHeadersVisible = False
        End With
        With dgvCentres.Columns("CenCodi")
            .Width = 30
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgvCentres.Columns("CenDescripció")
            .Width = 200
            .HeaderText = ""
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

    End Sub

#End Region

#Region " Botons "

    ''' <summary>
    ''' Needs a current row in dgv, and rows are written only for centres selected in dgvCentres.
    ''' Any exception, including one from a manual entry that cannot be converted, is reported with
    ''' the form and method name, and Finally restores the cursor.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        '
        ' Genera la taula de comptes segons el tipus de balanç i els centres triats en format balanç estructurat,
        '     després calcula cada centre, demana els imports d'entrada manual i desa els imports a la taula temporal.
        ' Finalment la taula temporal surt com a original a imprimir.
        '--------------------------------------------------------------------------------
        Dim wSel As String
        Dim wDat2 As OleDbDataAdapter
        Dim wTab2 As DataTable
        Dim wDat As OleDbDataAdapter = New OleDbDataAdapter
        Dim wTab As DataTable = New DataTable
        Dim wSelCentre As String
        Dim wPeri As Integer

        Try
            Cursor = Cursors.WaitCursor
            '
            '--- Carrega a la taula els comptes segons el tipus de balanç ---------------------------------------------------
            '
            wPeri = ListPeriodes.SelectedIndex
            ' Layout lines arrive in EstrDetCLínia order and are added to the temporary table in
            ' that order. The calculation pass re-reads them by EstrDetCId, and the subtotal lines
            ' rely on that order following the layout sequence.
            wSel = "Select * from EstruBalDetC Where EstrDetCBalanç=? Order by EstrDetCLínia"
            wDat2 = New OleDbDataAdapter(wSel, mConnexió)
            wDat2.SelectCommand.Parameters.AddWithValue("@Balanç", dgv.CurrentRow.Cells("EstrCapCId").Value)
            wTab2 = New DataTable
            wDat2.Fill(wTab2)
            '
            '--- Genera taula temporal de balanços per comptes (afegeix les quadratures) ------------------------------------
            '
            If Not LaTemporal.CreaDbTemporal() Then Exit Sub
            If Not LaTemporal.EstruBalDetC_BuidariObrir() Then Exit Sub
            '
            '--- Variables de treball inicials ------------------------------------------------------------------------------
            '
            Dim wDadCapC As OleDbDataAdapter
            Dim wTabCapC As DataTable
            Dim wSelCapC As String
            '
            '--- Variables de treball de la gestió del centre ---------------------------------------------------------------
            '
            Dim wDescripció, wCentre As String
            Dim wCompte3, wCodi As String
            Dim wPos As Integer
            Dim wCompte As Double
            '
            wTabCapC = New DataTable
            wDadCapC = New OleDbDataAdapter
            wSelCapC = ""
            '
            '--- Variables de treball de gestió de la caçalera del balanç ---------------------------------------------------
            '
            Dim wClsCompte As New clsGwCompte
            Dim wClsCentreC As New clsGwCentreCost
            '
            '--- Recorre cada centre seleccionat, filtra els comptes del balanç corresponent i els introdueix al balanç acumulat
            '
            For Each fila As DataGridViewRow In dgvCentres.Rows
                If fila.Selected Then
                    wCentre = fila.Cells("CenCodi").Value
                    wDescripció = fila.Cells("CenDescripció").Value
                    ' Fetches every Centres code that begins with the centre code: the centre
                    ' itself plus its centre-and-account codes. They are sorted by CenCodi so that
                    ' the wildcard scan below can stop early.
                    wSelCentre = "Select * From Centres" & " Where Left(CenCodi," & LaActual.LongitudCentreCostOperatiu & ") = ? Order by CenCodi "
                    wDat = New OleDbDataAdapter(wSelCentre, mConnexió)
                    wDat.SelectCommand.Parameters.AddWithValue("@Centre", wCentre)
                    wTab = New DataTable
                    wDat.Fill(wTab)
                    '
                    ' Posa com a primary key, centre
                    '
                    Dim pkColumn(0) As DataColumn
                    pkColumn(0) = wTab.Columns("CenCodi")
                    wTab.PrimaryKey = pkColumn
                    '
                    ' Recorre tots els comptes del balanç i els afegeix a la taula temporal pel centre.
                    '
                    For Each fila2 As DataRow In wTab2.Rows
                        ' Account types COM, ACT, ANU, OBE and MES are expanded into real
                        ' accounts. ENT keeps the layout's amount and EstrDetCId for the manual
                        ' prompt. Every other type is copied with its description and a zero
                        ' amount, to be filled later if it is a subtotal.
                        Select Case fila2("EstrDetCTipus")
                            Case "COM", "ACT", "ANU", "OBE", "MES"
                                ' Appending an empty string turns a database Null into text before
                                ' InStr runs. wPos is the 1-based position of the first asterisk,
                                ' or 0 when the code has none.
                                wPos = InStr(fila2("EstrDetCCompte") & "", "*")
                                '
                                ' Lliteral amb comodí
                                '
                                If wPos > 0 Then
                                    ' Example with a centre length of 3, centre 101 and pattern
                                    ' 62*1: wPos is 3 and wCompte3 is 62. Each CenCodi is then cut
                                    ' to its first 5 characters and compared with 10162.
                                    wCompte3 = Strings.Left(fila2("EstrDetCCompte"), wPos - 1)
                                    '
                                    ' Recorre els comptes amb aquest centre i comprova els comptes i format.
                                    '
                                    For Each fila3 As DataRow In wTab.Rows
                                        ' The rows are sorted, so once a cut prefix compares
                                        ' greater than centre plus prefix, no later row can match
                                        ' and the scan stops. Smaller prefixes, such as the bare
                                        ' centre code 101, are simply skipped.
                                        If Strings.Left(fila3("CenCodi"), wPos + LaActual.LongitudCentreCostOperatiu - 1) = wCentre & wCompte3 Then
                                            '
                                            ' Extreu codi del centre de cost
                                            '
                                            wCodi = Mid(fila3("CenCodi"), LaActual.LongitudCentreCostOperatiu + 1) & ""
                                            If zCodiBo(wCodi, fila2("EstrDetCCompte") & "") Then
                                                ' Only ComDescripció is taken from the account,
                                                ' loaded with Nothing as the connection. The amounts
                                                ' are written as zero and computed in the second
                                                ' pass.
                                                wClsCompte.Carregar(LaActual, wCodi, Nothing)
                                                LaTemporal.EstruBalDetC_AddRecord(wCentre, wDescripció, fila2("EstrDetCTipus") & "", wCodi, _
                                                    wClsCompte.ComDescripció & "", 0, 0, fila2("EstrDetCFormat") & "")
                                            End If
                                        Else
                                            '
                                            ' Dona per esgotat el comodí
                                            '
                                            If Strings.Left(fila3("CenCodi"), wPos + LaActual.LongitudCentreCostOperatiu - 1) > wCentre & wCompte3 Then Exit For
                                        End If
                                    Next
                                Else
                                    ' Lliteral sense comodí
                                    wCodi = fila2("EstrDetCCompte") & ""
                                    ' Without an asterisk, the layout code is added as the account
                                    ' code as it stands, without checking it against wTab.
                                    wClsCompte.Carregar(LaActual, wCodi, Nothing)
                                    LaTemporal.EstruBalDetC_AddRecord(wCentre, wDescripció, fila2("EstrDetCTipus") & "", _
                                    fila2("EstrDetCCompte") & "", wClsCompte.ComDescripció & "", 0, 0, fila2("EstrDetCFormat") & "")
                                End If
                            Case "ENT"
                                ' NullToZero keeps a Null layout amount or Id from reaching the
                                ' record as Null; the amount becomes the default shown in the
                                ' manual-entry prompt.
                                LaTemporal.EstruBalDetC_AddRecord(wCentre, wDescripció, fila2("EstrDetCTipus") & "", _
                                "", fila2("EstrDetCDescripció") & "", NullToZero(fila2("EstrDetCImport")), NullToZero(fila2("EstrDetCId")), fila2("EstrDetCFormat") & "")
                            Case Else
                                LaTemporal.EstruBalDetC_AddRecord(wCentre, wDescripció, fila2("EstrDetCTipus") & "", _
                                "", fila2("EstrdetCDescripció") & "", 0, 0, fila2("EstrDetCFormat") & "")
                        End Select
                    Next
                    '
                    ' Tanca temporal general per poder utilitzar-la a treball individual.
                    '
                    LaTemporal.TancarConnexió()

                    ' The adapter below reads through LaTemporal.Connexió, so the connection is
                    ' reopened and the table refreshed before the rows just added are read back.
                    LaTemporal.ObrirConnexió()

                    LaTemporal.EstruBalDetC_Refrescar()
                    '
                    '--- Calcula el balanç ----------------------------------------------------------------------------
                    '
                    Dim wTT8 As Double = 0
                    Dim wTT7 As Double = 0
                    Dim wTT6 As Double = 0, wTT5 As Double = 0, wTT4 As Double = 0, wTT3 As Double = 0

                    ' The temporary table still holds the rows of earlier centres, so the read is
                    ' filtered to this centre.
                    wSelCapC = "Select * from EstruBalDetC Where EstrDetCCentre = ? Order by EstrDetcId"
                    wDadCapC = New OleDbDataAdapter(wSelCapC, LaTemporal.Connexió)
                    wDadCapC.SelectCommand.Parameters.AddWithValue("@Centre", wCentre)
                    wTabCapC = New DataTable
                    wDadCapC.Fill(wTabCapC)
                    ' The command builder derives the UPDATE from this select, so the temporary
                    ' EstruBalDetC must expose a primary key; without one, GetUpdateCommand
                    ' throws.
                    Dim cbBuilder As New OleDbCommandBuilder(wDadCapC)
                    wDadCapC.UpdateCommand = cbBuilder.GetUpdateCommand()

                    For Each fila2 As DataRow In wTabCapC.Rows
                        Select Case fila2("EstrDetCTipus")
                            Case "COM", "ACT", "ANU", "OBE", "MES"
                                ' The cost record is loaded by centre code followed by account
                                ' code, the same form as the longer CenCodi values, through the
                                ' main read connection.
                                wClsCentreC.Carregar(LaActual, wCentre & fila2("EstrDetCCompte"), mConnexió)
                                '
                                ' L'import depèn del tipus de línia
                                '
                                Select Case fila2("EstrDetCTipus")
                                    ' The amount is debit minus credit at an index of the loaded
                                    ' arrays. COM and ACT use the selected period and OBE uses
                                    ' index 0. ANU is the selected period less index 0, and MES is
                                    ' the selected period less the one before it. Example for MES
                                    ' at period 3: balances of 500 at index 3 and 420 at index 2
                                    ' give 80.
                                    Case "COM", "ACT"
                                        wCompte = wClsCentreC.CenDeure(wPeri) - wClsCentreC.CenHaver(wPeri)
                                    Case "OBE"
                                        wCompte = wClsCentreC.CenDeure(0) - wClsCentreC.CenHaver(0)
                                    Case "ANU"
                                        wCompte = wClsCentreC.CenDeure(wPeri) - wClsCentreC.CenHaver(wPeri) - (wClsCentreC.CenDeure(0) - wClsCentreC.CenHaver(0))
                                    Case "MES"
                                        ' Period 0 has no earlier index, so MES falls back to the
                                        ' index 0 balance, the same as OBE.
                                        If wPeri = 0 Then
                                            wCompte = wClsCentreC.CenDeure(0) - wClsCentreC.CenHaver(0)
                                        Else
                                            wCompte = wClsCentreC.CenDeure(wPeri) - wClsCentreC.CenHaver(wPeri) - (wClsCentreC.CenDeure(wPeri - 1) - wClsCentreC.CenHaver(wPeri - 1))
                                        End If
                                End Select

                                ' Account amounts are always rounded to two decimals, whatever
                                ' LaActual.Euros says, unlike the manual entries below.
                                wCompte = Round(wCompte, 2)
                                fila2("EstrDetCImport") = wCompte
                                wTT8 = wTT8 + wCompte   ' pel total del balanç
                                wTT6 = wTT6 + wCompte
                                wTT5 = wTT5 + wCompte
                                wTT4 = wTT4 + wCompte
                                wTT3 = wTT3 + wCompte
                                wTT7 = wTT7 + wCompte
                            Case "ENT"
                                '
                                ' Entrada manual. No pasa al patrimoni.
                                '
                                Dim wResultat

                                ' Repeats until the user confirms the value shown; the prompt
                                ' starts with the amount copied from the layout. PuntToComa runs
                                ' before CDbl so that a typed point is converted. Text CDbl cannot
                                ' read, including the empty reply from Cancel, throws and ends the
                                ' whole listing through Catch.
                                Do
                                    wResultat = InputBox(fila2("EstrDetCDescripció") & ":", modGemWinComú.Trad(3400.402, "Entrada Manual d'Imports", False), fila2("EstrDetCImport"))

                                    wResultat = PuntToComa("" & wResultat, True)
                                    ' The number of decimals follows the currency flag: 2 when
                                    ' LaActual.Euros is true, otherwise 0. Example: 1234.56
                                    ' becomes 1234.56 or 1235.
                                    wCompte = Math.Round(CDbl("" & wResultat), IIf(LaActual.Euros, 2, 0))
                                    If MsgBox(fila2("EstrDetCDescripció") & ":" & fCR(1) & wCompte & fCR(2) & modGemWinComú.Trad(39, "Correcte ?", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Exit Do
                                Loop
                                fila2("EstrDetCImport") = wCompte
                                wTT8 = wTT8 + wCompte   ' pel total del balanç
                                wTT6 = wTT6 + wCompte
                                wTT5 = wTT5 + wCompte
                                wTT4 = wTT4 + wCompte
                                wTT3 = wTT3 + wCompte
                                wTT7 = wTT7 + wCompte
                            ' Example: amounts 10 and 5, then TT5, then 3, then TT5, then TT4 give
                            ' 15, 3 and 18. Each TT5 reports and clears wTT7, while wTT6 keeps all
                            ' three amounts until TT4 clears it.
                            Case "TT5"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT7
                                wTT7 = 0
                            Case "TT4"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT6
                                wTT6 = 0
                                wTT7 = 0
                            Case "TT3"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT5
                                wTT7 = 0
                                wTT6 = 0
                                wTT5 = 0
                            Case "TT2"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT4
                                wTT7 = 0
                                wTT6 = 0
                                wTT5 = 0
                                wTT4 = 0
                            Case "TT1"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT3
                                wTT7 = 0
                                wTT6 = 0
                                wTT5 = 0
                                wTT4 = 0
                                wTT3 = 0
                            ' TT0 reports wTT8, the sum of every amount since the previous TT0,
                            ' and then clears all accumulators, so a later section starts again
                            ' from zero.
                            Case "TT0"
                                '
                                ' Els totals formen part de l'estructura del balanç però no generen res al patrimoni
                                '
                                fila2("EstrDetCImport") = wTT8
                                wTT7 = 0
                                wTT6 = 0
                                wTT5 = 0
                                wTT4 = 0
                                wTT3 = 0
                                wTT8 = 0
                        End Select
                        '
                        ' Actualitza la taula de treball
                        '
                        wDadCapC.Update(wTabCapC)
                        wTabCapC.AcceptChanges()
                    Next

                End If
            Next
            '
            ' Destrueix les rutes secundàries
            '
            wTab.Dispose()
            wDat.Dispose()
            '
            ' Tanca la connexió
            '
            LaTemporal.TancarConnexió()
            '
            '--- CRIDA A CRYSTAL -------------------------------------------------------------------------------------------
            '

            '--- Inicialitza variables i paràmetres --------------------------------------------------------------------
            pbDataImpressió = DateTimePicker1.Value
            Dim wfrmCrViewer As New frmCrViewer()
            Dim wTableLogoninfos As New TableLogOnInfos()
            Dim wTableLogonInfo As New TableLogOnInfo()
            Dim wConnectionInfo As New ConnectionInfo()
            '
            wfrmCrViewer.mCryRpt.Load(Application.StartupPath & "\BalEstructuC_Net.rpt")
            With wConnectionInfo
                .DatabaseName = LaTemporal.Camí
            End With
            ' Per totes les taules del Report
            For Each crTable As CrystalDecisions.CrystalReports.Engine.Table In wfrmCrViewer.mCryRpt.Database.Tables
                wTableLogonInfo = crTable.LogOnInfo
                wTableLogonInfo.ConnectionInfo = wConnectionInfo
                crTable.ApplyLogOnInfo(wTableLogonInfo)
            Next
            '
            Dim wPeríode As String = LaActual.Periodes(ListPeriodes.SelectedIndex) & "/" & LaActual.PeriodesAny(ListPeriodes.SelectedIndex)
            Dim wTitol As String = dgv.CurrentRow.Cells("EstrCapCDescripció").Value & " - " & wPeríode
            PasParamCR(wfrmCrViewer.mCryRpt, "pColorSigne", chkColorSigne.Checked)
            PasParamCR(wfrmCrViewer.mCryRpt, "pTítol", wTitol)
            PasParamCR(wfrmCrViewer.mCryRpt, "pEuros", LaActual.Euros)
            PasParamCR(wfrmCrViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(wfrmCrViewer.mCryRpt, "pInactius", chkInactius.Checked)
            PasParamCR(wfrmCrViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            With wfrmCrViewer.CrystalReportViewer1
                ' The group tree is shown only when more than one centre row is selected, since
                ' each selected centre contributes its own set of rows.
                If dgvCentres.SelectedRows.Count > 1 Then
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.GroupTree
                Else
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                End If
                .ReportSource = wfrmCrViewer.mCryRpt
                .Refresh()
            End With
            wfrmCrViewer.Text += ":  " & Me.Text
            wfrmCrViewer.Show()
            Cursor = Cursors.Default
            '
        Catch ex As Exception
            MsgBox(Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when code and pattern have the same length and each position holds either an
    ''' asterisk in the pattern or the same character in both. Example: 6231 against 62*1 is True,
    ''' 6232 is False, and 623 fails on length alone. On a mismatch, LNum is set to the last index
    ''' so the loop ends after this pass.
    ''' </summary>
    Private Function zCodiBo(ByVal Xcodi, ByVal xPic) As Boolean
        '
        '--- Compara un codi de Comptabilitat amb un amb '*' i comça a la dreta pels números ----------------------------------
        'xa que els '*' sempre coniccidiran amb algun caracter >" & " 
        '
        Dim wLen As Byte = Len(Xcodi)

        If Len(xPic) <> wLen Then Return False
        zCodiBo = True
        For LNum As Byte = 1 To wLen
            If Mid(xPic, LNum, 1) <> "*" And Mid(xPic, LNum, 1) <> Mid(Xcodi, LNum, 1) Then
                zCodiBo = False
                LNum = wLen
            End If
        Next
    End Function

    ''' <summary>
    ''' Selects every centre row, but only when the grid has more than one row; with a single row,
    ''' this button does nothing.
    ''' </summary>
    Private Sub btnTots_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTots.Click
        If dgvCentres.RowCount > 1 Then dgvCentres.SelectAll()
    End Sub

#End Region

    ''' <summary>
    ''' When the second command-line option is given and equals 0, all centres are preselected once
    ''' the form is visible, with the same row-count condition as btnTots.
    ''' </summary>
    Private Sub frmBalEstruExecCost_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If pbComLinArgOpció2 <> "" Then
            If pbComLinArgOpció2 = 0 Then
                If dgvCentres.RowCount > 1 Then dgvCentres.SelectAll()
            End If
        End If
    End Sub
End Class
