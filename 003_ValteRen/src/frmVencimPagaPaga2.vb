' Posts the payment of supplier bills picked in a caller's grid. The form previews the accounting
' entry lines in DGV1, writes entry headers and lines to the database, and then deletes the paid
' bills or sets their status. Load opens the shared OleDb connection and caches the account table.
' Shown reads the selected bills, sets the date, payment type and bank, sums the totals and builds
' DGV1 through zConfiguraGrid and zOmplirDGV. Every later change to options, bank, description or
' amounts rebuilds DGV1, and Accept posts the rows of DGV1 through zGenerarAssentament,
' zGenerarAssentCap and zGenerarAssentDet before changing the VencimPaga rows.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Public Class frmVencimPagaPaga2

    'variables al iniciar el formulari
    Public mQuants As Long
    ''' <summary>
    ''' The caller's grid of bills, which must be set before the form is shown. Only its
    ''' SelectedRows are read, through the columns VenPagImport, VenPagImportDivisa, VenPagDivisa,
    ''' VenPagProveidor, VenPagControl, VenPagId, VenPagBanc and ComDescripció. The Shown handler
    ''' overwrites mQuants with the count of those selected rows.
    ''' </summary>
    Public mDGV As DataGridView
    ''' <summary>
    ''' Chooses the initial payment option in the Shown handler. "TR", "GI" and "XE" select
    ''' transfer, receipt and cheque. Any other value, including an empty one, selects the other
    ''' option.
    ''' </summary>
    Public mFormaPaga As String

    'Auxiliars
    Dim mAscNum As Long
    ''' <summary>
    ''' Id of the last entry header created by zGenerarAssentCap. The consult branch of the Accept
    ''' button opens this header, so in the split-into-n mode it opens the last of the headers
    ''' written.
    ''' </summary>
    Dim mAscIdCap As Long
    ''' <summary>
    ''' Stays True until the Shown handler has created the DGV1 columns. While it is True,
    ''' zOmplirDGV does nothing, so option and picker events raised during start-up never address
    ''' grid columns that do not exist yet.
    ''' </summary>
    Dim mPrimeraActivacio As Boolean = True
    Dim mMissatge As String
    Dim mI As Long
    ''' <summary>
    ''' Bill totals are set once in Shown from the selected rows. Expenses and total to pay are kept
    ''' so that total equals bills plus expenses: editing the expenses recomputes the total, and
    ''' editing the total recomputes the expenses.
    ''' </summary>
    Dim mTotalEfectes As Double
    Dim mTotalEfectesDivisa As Double
    Dim mDespeses As Double
    Dim mDespesesDivisa As Double
    Dim mTotalPagar As Double
    Dim mTotalPagarDivisa As Double
    Dim mDivisa As String
    Dim mTriaId As String
    Dim mSelect As String

    'variables BASE DE DADES
    Dim mAdaptComptes As OleDbDataAdapter
    Dim mAdaptCentres As OleDbDataAdapter
    Dim mAdaptAssentCap As OleDbDataAdapter
    Dim mAdaptAssentDet As OleDbDataAdapter
    Dim mTableComptes As DataTable
    Dim mTableCentres As DataTable
    Dim mTableAssentCap As DataTable
    Dim mTableAssentDet As DataTable
    ''' <summary>
    ''' Opened in Load and kept open for the life of the form. Every command and adapter in the form
    ''' uses it, and FormClosing closes it.
    ''' </summary>
    Dim mConn As OleDbConnection

#Region " Controls "


#Region " Opcions "

    Private Sub OptAgrupar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optAgrupar.Click
        ' Rebuilding on each option click keeps the preview in the layout that zGenerarAssentament
        ' will read from the same checked option when posting.
        zOmplirDGV()
    End Sub

    Private Sub OptDesglossar1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optDesglossar1.Click
        zOmplirDGV()
    End Sub

    Private Sub BtnTriaDiari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaDiari.Click
        Dim mDiariId As String = ""
        ' TriaDiari starts from the active diary. An empty result is taken as cancel and leaves
        ' everything unchanged. A chosen diary is stored in LaActual, where zGenerarAssentament
        ' filters headers by it and zGenerarAssentCap writes it into new headers.
        mDiariId = TriaDiari(LaActual, LaActual.DiariActiuId)
        If mDiariId <> "" Then
            LaActual.DiariActiuId = mDiariId
            LaActual.DiariActiuDescripció = pbTriatDescripció
            txtDiariId.Text = LaActual.DiariActiuId
            txtDiariDescripció.Text = LaActual.DiariActiuDescripció
        End If
    End Sub

    Private Sub OptDesglossarN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optDesglossarN.Click
        zOmplirDGV()
    End Sub

    Private Sub BtnTriaCentreCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCentreCost.Click
        Dim mCentreCostId As String
        ' The picker starts from the typed cost centre, or from LaActual's default centre when the
        ' box is empty. An empty result leaves both the box and its label unchanged.
        If Len(txtCentreCost.Text) = 0 Then
            mCentreCostId = LaActual.CentreCostPredeterminat
        Else
            mCentreCostId = txtCentreCost.Text
        End If
        mCentreCostId = TriaCentre(mCentreCostId)
        If Len(mCentreCostId) > 0 Then
            txtCentreCost.Text = mCentreCostId
            lblCentreCostDescripció.Text = pbTriatCentreDescripció
        End If
    End Sub

#End Region
#Region " Direfets "

    Private Sub BtnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnAcceptar.Click
        Try
            ' Tag "2" means posting mode. After a successful posting the Tag becomes "3500.001",
            ' so later clicks go to the Else branch and only open the written entry for viewing.
            If btnAcceptar.Tag = "2" Then

                'DATA
                Dim mMissatge As String = ""
                ' Checks run in this order and stop at the first failure: date format, date inside
                ' the fiscal year, bank account, expense account with its cost centre, then each
                ' selected supplier account. Nothing is written until every check passes and the
                ' user answers Yes.
                If Not IsDate(txtData.Text) Then
                    MsgBox(Trad(8.013, "Data incorrecta", False))
                    txtData.Focus()
                    Exit Sub
                End If
                ' A date outside the range from LaActual.DataInici to DataFi is cleared and
                ' refocused, so the user must enter a new one before posting.
                If Not LaActual.ÉsExercici(CDate(txtData.Text)) Then
                    mMissatge = txtData.Text & fCR(1) & Trad(8.014, "La data és fora de l'exercici.", False) & fCR(1) & _
                    LaActual.DataInici & "  -  " & LaActual.DataFi
                    MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                    txtData.Text = ""
                    txtData.Focus()
                    Exit Sub
                End If

                'BANC 
                If Not zComprovarCompte(txtBanc.Text, False, True, "", "", True) Then Exit Sub

                ' The bank line is posted with an empty cost centre. A bank account for which
                ' CalCentreCost returns True is therefore rejected here, instead of being written
                ' without the centre it needs.
                If CalCentreCost(txtBanc.Text, mTableComptes, LaActual) Then
                    mMissatge = Trad(2010.131, "El compte # no és adequat. Li cal un centre de cost", False)
                    mMissatge = Replace(mMissatge, "#", txtBanc.Text)
                    MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' The expense account is checked only when an expense amount was entered. With
                ' zero expenses zOmplirDGV adds no expense rows, so the account is never posted.
                If txtDespesesImport.Text <> 0 Then

                    Dim clsCmp As New clsGwCompte
                    clsCmp.Carregar(LaActual, txtDespesesCompte.Text, Nothing)
                    ' When ComÉsOperatiu is False, the message tells apart an empty account code
                    ' from an account that has sub-accounts.
                    If Not clsCmp.ComÉsOperatiu Then
                        mMissatge = lblCompteDespeses.Text & " " & txtDespesesCompte.Text & vbCrLf
                        If txtDespesesCompte.Text = "" Then
                            mMissatge &= Trad(9.03, "El codi de compte és buit", False)
                        Else
                            mMissatge &= Trad(9.032, "El compte té subcomptes", False)
                        End If
                        MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    'Comprovar i centre de cost
                    If CalCentreCost(txtDespesesCompte.Text, mTableComptes, LaActual) Then
                        If txtCentreCost.Text = "" Then
                            mMissatge = lblCompteDespeses.Text & " " & txtDespesesCompte.Text & fCR(1) & Trad(12.003, "Escollir un Centre de Cost", False)
                            MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If

                End If

                'EFECTES PAGADOS
                For Each mRow As DataGridViewRow In mDGV.SelectedRows
                    ' Supplier lines are posted without a cost centre. Each supplier account of
                    ' the selected bills must pass zComprovarCompte and must not need a centre,
                    ' and the first failing account stops the whole posting.
                    If Not zComprovarCompte(Trim(mRow.Cells("VenPagProveidor").Value), False, True, "", "", True) Then Exit Sub
                    If CalCentreCost(Trim(mRow.Cells("VenPagProveidor").Value), mTableComptes, LaActual) Then
                        mMissatge = Trad(2010.131, "El compte # no és adequat. Li cal un centre de cost", False)
                        mMissatge = Replace(mMissatge, "#", Trim(mRow.Cells("VenPagProveidor").Value))
                        MsgBox(mMissatge, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                Next

                'EINES 
                If optEsborrar.Checked Then
                    mMissatge = Trad(2010.121, "Voleu generar l'assentament i esborrar l'efecte a pagar ? ", False)
                Else
                    mMissatge = Trad(2010.122, "Voleu generar l'assentament i deixar l'efecte a pagar en situació '#' ? ", False)
                    mMissatge = Replace(mMissatge, "#", txtSituació.Text)
                End If

                Dim mResp As MsgBoxResult = MsgBox(mMissatge, MsgBoxStyle.YesNo)
                If mResp = MsgBoxResult.Yes Then

                    ' Bills are changed only after zGenerarAssentament returns True. Both branches
                    ' walk DGV1, not mDGV. Rows with VenPagId -1 are bank or expense lines built
                    ' by zOmplirDGV, and every other row carries the id of one bill.
                    Dim mResultat As Boolean = zGenerarAssentament()
                    If mResultat Then 'generar el asiento si todo va bien
                        'Acabar el vencimiento
                        mResultat = False
                        If optEsborrar.Checked Then
                            'OPCIÓ : ESBORRAR
                            For Each mRow As DataGridViewRow In DGV1.Rows
                                Dim mVenPagId As Integer = mRow.Cells("VenPagId").Value
                                If mVenPagId <> -1 Then
                                    mSelect = "Delete From VencimPaga Where VenPagId = " & mVenPagId
                                    Dim mCmmd As New OleDbCommand(mSelect, mConn)
                                    Dim mNReg As Long = mCmmd.ExecuteNonQuery
                                    ' Each statement must affect exactly one row. On any other
                                    ' count a message names the bill and the sub exits. The
                                    ' entries already written and the bills already changed stay
                                    ' as they are, and the buttons are not swapped.
                                    If mNReg <> 1 Then
                                        MsgBox(Trad("Error eliminant l'efecte a pagar amb ID {ES}Error eliminando el efecto a pagar con ID ", "", False) & mVenPagId, MsgBoxStyle.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                            mResultat = True
                        Else
                            'OPCIÓ : CANVIAR SITUACIÓ
                            For Each mRow As DataGridViewRow In DGV1.Rows
                                Dim mVenPagId As Integer = mRow.Cells("VenPagId").Value
                                If mVenPagId <> -1 Then
                                    ' The bill keeps its record but gets the typed status, with
                                    ' the posting date stored as its status date.
                                    mSelect = "Update VencimPaga set VenPagSituació = " & aSqlString(txtSituació.Text, False) & _
                                    ", VenPagDataSituació = " & aSqlDate(CDate(txtData.Text), True) & _
                                    "  Where VenPagId = " & mVenPagId
                                    Dim mCmmd As New OleDbCommand(mSelect, mConn)
                                    Dim mNReg As Long = mCmmd.ExecuteNonQuery
                                    If mNReg <> 1 Then
                                        MsgBox(Trad("Error modificant l'efecte a pagar amb ID {ES}Error modificando el efecto a pagar con ID ", "", False) & mVenPagId & Trad(" a situació {ES} a situación ", "", False) & txtSituació.Text, MsgBoxStyle.Exclamation)
                                        Exit Sub
                                    End If
                                End If
                            Next
                            mResultat = True
                        End If
                    End If
                    '---------------------------------------------------------'
                    If mResultat Then
                        Dim mPointDemp As New Drawing.Point
                        mPointDemp = btnCancelar.Location
                        btnCancelar.Text = Trad(1, "Sortir", False)
                        btnCancelar.Tag = "1"
                        btnCancelar.Location = btnAcceptar.Location
                        btnAcceptar.Text = Trad(3500.001, "Consultar assentament", False)
                        btnAcceptar.Tag = "3500.001"
                        btnAcceptar.Location = mPointDemp
                        btnTriaBanc.Enabled = False
                        btnTriaDiari.Enabled = False
                        txtData.Enabled = False
                        btnCalendar.Visible = False
                        grpDespeses.Enabled = False
                        grpEfectes.Enabled = False
                        grpTipusPagament.Enabled = False
                        pbUltimaDataPagament = txtData.Text
                    End If

                End If

            Else
                'CAL ÉS UNA CONSULTA
                Dim mAssentamentFitxa As New frmAssentamentFitxa
                ' Opens the header held in mAscIdCap in consult mode, with mAsdIdDet set to 0, and
                ' disposes the dialog once it is closed.
                With mAssentamentFitxa
                    .mAsdIdDet = 0
                    .mAscIdCap = mAscIdCap
                    .mModeConsulta = True
                    .mClsComptabilitat = LaActual
                    .ShowDialog()
                    .Dispose()
                End With

            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the entries shown in DGV1. It returns True only when a mode branch completed. A
    ''' failed header or line jumps to Sortir and returns False, which stops the bills from being changed.
    ''' </summary>
    Private Function zGenerarAssentament() As Boolean
        Dim mResultat As Boolean = False
        Try
            'creem la capçalera
            If LaActual.OpcióMultiDiari Then
                mSelect = "SELECT * FROM AssentCap Where AscDiari & '' = ? Order by AscNúmero"
            Else
                mSelect = "SELECT * FROM AssentCap Order by AscNúmero"
            End If
            mAdaptAssentCap = New OleDbDataAdapter(mSelect, mConn)
            If LaActual.OpcióMultiDiari Then mAdaptAssentCap.SelectCommand.Parameters.AddWithValue("@Diari", LaActual.DiariActiuId & "")
            mTableAssentCap = New DataTable
            mAdaptAssentCap.Fill(mTableAssentCap)
            mAdaptAssentDet = New OleDbDataAdapter(pbCnsAssCapDet & " Where AsdIdCap = 0", mConn)
            mTableAssentDet = New DataTable
            mAdaptAssentDet.Fill(mTableAssentDet)

            Dim mDH As String = ""
            Dim mAsdImportDivisa As Double = 0

            mAscIdCap = 0
            'Opcions d'assentament
            If optAgrupar.Checked Or optDesglossar1.Checked Then
                mAscIdCap = zGenerarAssentCap()
                If mAscIdCap <> 0 Then
                    For Each mRow As DataGridViewRow In DGV1.Rows
                        ' Each row is classed by its account, bank first. The bank account gives
                        ' an H line from column H with no centre. The expense account gives a D
                        ' line carrying txtCentreCost. Any other account is a supplier D line with
                        ' the control text and type "Q".
                        If mRow.Cells("Compte").Value & "" = txtBanc.Text Then
                            If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", "", "H", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), "", mRow.Cells("H").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "") Then GoTo Sortir
                        ElseIf mRow.Cells("Compte").Value & "" = txtDespesesCompte.Text Then
                            If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", Trim(txtCentreCost.Text), "D", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), "", mRow.Cells("D").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "") Then GoTo Sortir
                        Else
                            If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", "", "D", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), Strings.Left(mRow.Cells("Control").Value & "", 60), mRow.Cells("D").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "Q") Then GoTo Sortir
                        End If
                    Next
                Else
                    ' Header creation failed. zGenerarAssentCap has already shown its message, and
                    ' no lines are written before returning False.
                    GoTo Sortir
                End If
                mResultat = True
            End If

            'Si es desglossar n dues línies al D i al H
            If optDesglossarN.Checked Then
                ' In the split-into-n mode a new entry header is created each time a bank row is
                ' met, and the rows that follow are written to that header. This depends on
                ' zOmplirDGV always placing the bank row before its supplier or expense row. If a
                ' header or line cannot be created, posting stops there, and the entries already written
                ' remain.
                For Each mRow As DataGridViewRow In DGV1.Rows
                    If mRow.Cells("Compte").Value & "" = txtBanc.Text Then
                        mAscIdCap = zGenerarAssentCap()
                        If mAscIdCap <> 0 Then
                            If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", "", "H", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), "", mRow.Cells("H").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "") Then GoTo Sortir
                        Else
                            GoTo Sortir
                        End If
                    ElseIf mRow.Cells("Compte").Value & "" = txtDespesesCompte.Text Then
                        If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", Trim(txtCentreCost.Text), "D", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), "", mRow.Cells("D").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "") Then GoTo Sortir
                    Else
                        If Not zGenerarAssentDet(mAscIdCap, mRow.Cells("Linia").Value, mRow.Cells("Compte").Value & "", "", "D", Strings.Left(mRow.Cells("Descripcio").Value & "", 35), Strings.Left(mRow.Cells("Control").Value & "", 60), mRow.Cells("D").Value, mRow.Cells("Divisa").Value, Math.Round(CDbl(mRow.Cells("ImportDivisa").Value), 2), 0, "Q") Then GoTo Sortir
                    End If
                Next
                mResultat = True
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
Sortir:
        Return mResultat
    End Function

    Private Function zGenerarAssentCap() As Integer
        ' This local, not the field of the same name, holds the new id. Callers store the returned
        ' value themselves.
        Dim mAscIdCap As Integer = 0

        Try
            'cal numerar l'assentament :
            Dim nCmmd As New OleDb.OleDbCommand
            Dim mNReg As Integer
            ' When pbAutoPagamentEfecte holds a header id, that header's number is reused and the
            ' id is reset to 0. Only the first header created afterwards reuses the number, and
            ' later ones are numbered normally.
            If pbAutoPagamentEfecte <> 0 Then
                Dim mRowsAssentCap() As DataRow = mTableAssentCap.Select("AscIdCap=" & pbAutoPagamentEfecte)
                If mRowsAssentCap.Length = 0 Then
                    MsgBox(pbAutoPagamentEfecte & " : " & Trad("No existeix{ES}No existe", "", False))
                    GoTo Sortir
                Else
                    mAscNum = mRowsAssentCap(0)("AscNúmero")
                    pbAutoPagamentEfecte = 0
                End If
            Else
                ' The number is the highest AscNúmero in the whole AssentCap table plus 1, so 57
                ' gives 58. It is 1 when mTableAssentCap, which may hold only the active diary's
                ' headers, has no rows.
                If mTableAssentCap.Rows.Count > 0 Then
                    mSelect = "select TOP 1 AscNúmero FROM AssentCap order by AscNúmero desc"
                    nCmmd = New OleDbCommand(mSelect, mConn)
                    mAscNum = nCmmd.ExecuteScalar
                    mAscNum += 1
                Else
                    mAscNum = 1
                End If
            End If
            ' The header row gets the number, the posting date from txtData and the active diary.
            mSelect = "INSERT INTO AssentCap (AscNúmero, AscData, AscDiari) VALUES (" & _
                mAscNum & ", " & aSqlDate(CDate(txtData.Text), True) & ", " & aSqlString((LaActual.DiariActiuId & ""), False) & ")"
            nCmmd = New OleDbCommand(mSelect, mConn)
            mNReg = nCmmd.ExecuteNonQuery
            ' The new id is taken as the highest AscIdCap right after the insert. A return value
            ' of 0 tells both callers that no header exists, and they stop posting.
            If mNReg = 1 Then
                mSelect = "select TOP 1 AscIdCap FROM AssentCap order by AscIdCap desc"
                nCmmd = New OleDbCommand(mSelect, mConn)
                mAscIdCap = nCmmd.ExecuteScalar
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant la capçalera de l'assentament {ES}Error creando la cabecera del asiento ", "", False) & mAscNum, MsgBoxStyle.Exclamation)
                GoTo Sortir
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
Sortir:
        Return mAscIdCap

    End Function

    ''' <summary>
    ''' Writes one entry line through clsGwAssentDet. The cost sub-entry is made only when
    ''' OpcióCostos is on and the line has a centre. Accumulation follows only after the line is
    ''' created. Failures show a message and return False.
    ''' </summary>
    Private Function zGenerarAssentDet(ByVal xAsdIdCap As Long, ByVal xAsdLínia As Long, ByVal xAsdCompte As String, ByVal xAsdCentreCost As String, _
        ByVal xAsdDH As String, ByVal xAsdDescripció As String, ByVal xAsdControl As String, ByVal xAsdImport As Double, _
        ByVal xAsdIdDivisa As String, ByVal xAsdImportDivisa As Double, ByVal xAsdAuxiliar As Double, _
        ByVal xAsdTipus As String) As Boolean
        Try
            Dim mClsAssentCap As New clsGwAssentCap
            Dim mClsAssentDet As New clsGwAssentDet
            Dim mClsCentre As New clsGwCentreCost

            ' The line object receives its header, loaded by Carregar with the id passed in,
            ' before CrearNouAssentDet runs. Every caller passes 0 for xAsdAuxiliar. The function
            ' stays False, its default value, on every path except a created line.
            mClsAssentCap.Carregar(LaActual, xAsdIdCap, Nothing)
            mClsAssentDet.clsAssentCap = mClsAssentCap
            With mClsAssentDet
                .AsdIdCap = xAsdIdCap
                .AsdLínia = xAsdLínia
                .AsdCompte = xAsdCompte
                .AsdCentreCost = xAsdCentreCost
                .AsdDH = xAsdDH
                .AsdDescripció = xAsdDescripció
                .AsdControl = xAsdControl
                .AsdImport = xAsdImport
                .AsdIdDivisa = xAsdIdDivisa
                .AsdImportDivisa = xAsdImportDivisa
                .AsdAuxiliar = xAsdAuxiliar
                .AsdTipus = xAsdTipus
                .AsdVerificat = False
                If .CrearNouAssentDet(Nothing) Then
                    'Costos de l'assentament
                    If LaActual.OpcióCostos Then
                        ' A cost sub-entry is made from the line's own centre and account. Here
                        ' only expense lines carry a centre.
                        If Len(.AsdCentreCost) > 0 Then
                            mClsCentre.Carregar(LaActual, .AsdCentreCost, Nothing)
                            mClsCentre.FerSubCost(.AsdCompte, Nothing)
                        End If
                    End If
                    .AcumularAssentament(1)
                    zGenerarAssentDet = True
                Else
                    ' The message gives the header id and the line number. The function then exits
                    ' with False, and zGenerarAssentament stops at this line.
                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant el detall de l'assentament {ES}Error creando el detalle del asiento ", "", False) & xAsdIdCap & Trad(" línia {ES} linea ", "", False) & xAsdLínia, MsgBoxStyle.Exclamation)
                    Exit Function
                End If
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Private Sub BtnTriaBanc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaBanc.Click
        Try
            Dim mCompteId As String = ""
            Dim mCarCliId As String = ""
            ' Sets the picker's starting account when the bank box is empty, based on the first
            ' selected bill's VenPagBanc. A blank value uses the previous pick in pbTriatBanc, or
            ' "572". At least one row must be selected in mDGV.
            If Len(txtBanc.Text) = 0 Then
                If Trim(mDGV.SelectedRows(0).Cells("VenPagBanc").Value & "") = "" Then
                    If pbTriatBanc <> "" Then
                        mCompteId = pbTriatBanc
                    Else
                        mCompteId = "572"
                    End If
                Else
                    ' With OpcióCarCli the bill's bank text is the starting value of the TriaBanc
                    ' picker. Otherwise Comptes is searched for the first code starting with 572
                    ' or 520 whose description matches the bank text wrapped in *. A missing
                    ' result compares equal to "", so it falls back to "572".
                    If LaActual.OpcióCarCli Then
                        mCarCliId = Trim(mDGV.SelectedRows(0).Cells("VenPagBanc").Value)
                    Else
                        'comencem des del grup "causat"
                        Dim mCarCliId2 As String = ""
                        Dim nCmmd As New OleDb.OleDbCommand
                        mSelect = "Select TOP 1 ComCodi FROM Comptes where (ComCodi Like '572*' or ComCodi like '520*') And ComDescripció like ?"
                        nCmmd = New OleDbCommand(mSelect, mConn)
                        nCmmd.Parameters.AddWithValue("@Banc", "*" & Trim(mDGV.SelectedRows(0).Cells("VenPagBanc").Value & "") & "*")
                        mCarCliId2 = nCmmd.ExecuteScalar
                        If mCarCliId2 = "" Then
                            mCompteId = "572"
                        Else
                            mCompteId = mCarCliId2
                        End If
                    End If
                End If
            Else
                mCompteId = txtBanc.Text
            End If
            'DONCs : mCarCliId o bé mComteId
            Do
                If LaActual.OpcióCarCli Then
                    mCarCliId = TriaBanc(mCarCliId)
                    mCompteId = pbTriatCompteCodi
                Else
                    mCompteId = TriaCompte(mCompteId)
                End If
                If mCompteId = "" Then
                    Exit Do
                Else
                    If zComprovarCompte(mCompteId, False, True, "", "", True) Then
                        ' pbTriatBanc keeps the accepted account, so a later payment with a blank
                        ' VenPagBanc starts from it.
                        pbTriatBanc = mCompteId
                        Exit Do
                    Else
                        mCompteId = "572"
                        MsgBox(mCompteId & Trad(": La copmte te subcomptes{ES}: La cuenta tiene subcuentas", "", False), MsgBoxStyle.Exclamation)
                    End If
                End If
            Loop
            'HEM TRIAT UN COMPTE
            If Len(mCompteId) > 0 Then
                txtBanc.Text = mCompteId
                lblBancDescripció.Text = pbTriatCompteDescripció
            Else
                txtBanc.Text = ""
                lblBancDescripció.Text = ""
            End If
            zOmplirDGV()
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub OptAltres_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optAltres.Click
        ' The option's caption becomes the description on every preview row. Focus returns to the
        ' box so the user can extend it.
        txtDescripció.Text = Trim(optAltres.Text)
        zOmplirDGV()
        txtDescripció.Focus()
    End Sub

    Private Sub OptTransferència_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optTransferència.Click
        txtDescripció.Text = Trim(optTransferència.Text)
        zOmplirDGV()
        txtDescripció.Focus()
    End Sub

    Private Sub OptXec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optXec.Click
        ' The cheque option adds " num. " after the caption so the cheque number can be typed
        ' after it.
        txtDescripció.Text = Trim(optXec.Text) & " num. "
        zOmplirDGV()
        txtDescripció.Focus()
    End Sub

    Private Sub OptRebut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles optRebut.Click
        txtDescripció.Text = Trim(optRebut.Text)
        zOmplirDGV()
        txtDescripció.Focus()
    End Sub

    Private Sub BtnCalendar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalendar.Click
        Try
            ' The calendar starts from the typed date, or from today when the text is not a date.
            ' A result equal to Nothing, the default Date, leaves the box untouched.
            Dim mDate As Date = Nothing
            If IsDate(txtData.Text) Then
                mDate = CDate(txtData.Text)
            Else
                mDate = Today
            End If
            mDate = Calendari(mDate)
            If mDate <> Nothing Then txtData.Text = mDate
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        ' Closing runs FormClosing, which saves the window geometry and releases the tables and
        ' the connection.
        Me.Close()
    End Sub

    Private Sub BtnTriaDespesa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTriaDespesa.Click
        zTriaCompte()
    End Sub

    Private Sub zTriaCompte()
        Dim mCompteId As String
        ' The account picker starts at "60" when no expense account is typed. A cancelled pick
        ' clears the account and restores the label's translated caption from its Tag.
        If Len(txtDespesesCompte.Text) = 0 Then
            mCompteId = "60"
        Else
            mCompteId = txtDespesesCompte.Text
        End If
        mCompteId = TriaCompte(mCompteId)
        If mCompteId <> "" Then
            txtDespesesCompte.Text = mCompteId
            lblCompteDespesesDescripció.Text = pbTriatCompteDescripció
        Else
            txtDespesesCompte.Text = ""
            lblCompteDespesesDescripció.Text = Trad(lblCompteDespesesDescripció.Tag, "", True)
        End If
        ' With OpcióCostos the cost-centre button is enabled only for an expense account that
        ' needs a centre. Otherwise any chosen centre is cleared, since only the expense line
        ' would carry it.
        If LaActual.OpcióCostos Then
            If CalCentreCost(txtDespesesCompte.Text, mTableComptes, LaActual) Then
                btnTriaCentreCost.Enabled = True
            Else
                btnTriaCentreCost.Enabled = False
                txtCentreCost.Text = ""
                lblCentreCostDescripció.Text = ""
            End If
        End If
        mTriaId = 0
        zOmplirDGV()
    End Sub

#End Region

#End Region

#Region " Inicialitzar, esborrar, tancar el formulario"

    Private Sub FrmVencimPagaPaga2_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 400, pbYmax)

            'TRADUCCIÓ 
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each mCtrl As Object In Me.Controls
                If mCtrl.tag <> "" Then mCtrl.text = Trad(mCtrl.tag, mCtrl.text, False)
                If LCase(Strings.Left(mCtrl.name, 3)) = "grp" Then
                    For Each mSubCtrl As Object In mCtrl.Controls
                        If mSubCtrl.tag <> "" Then mSubCtrl.text = Trad(mSubCtrl.tag, mSubCtrl.text, False)
                    Next
                End If
            Next

            'connexió
            mConn = New OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()

            'TAULA DE COMPTES
            mSelect = "Select * From Comptes Order by ComCodi"
            ' The full account table is cached with ComCodi as primary key, and CalCentreCost
            ' receives it on every account check. The cost-centre table is loaded only when
            ' OpcióCostos is on.
            mAdaptComptes = New OleDbDataAdapter(mSelect, mConn)
            mTableComptes = New DataTable
            mAdaptComptes.Fill(mTableComptes)
            'Establir la clau primària
            Dim mColumnes(0) As DataColumn
            mColumnes(0) = mTableComptes.Columns("ComCodi")
            mTableComptes.PrimaryKey = mColumnes

            'TAULA DE CENTRES
            If LaActual.OpcióCostos Then
                mSelect = "Select * From Centres Order by CenCodi"
                mAdaptCentres = New OleDbDataAdapter(mSelect, mConn)
                mTableCentres = New DataTable
                mAdaptCentres.Fill(mTableCentres)
            End If

            'Inicialitzar les dades

            txtDespesesCompte.Text = ""
            txtCentreCost.Text = ""
            txtEfectesImport.Text = 0
            txtEfectesImportDivisa.Text = 0
            txtDespesesImport.Text = 0
            txtDespesesImportDivisa.Text = 0
            txtTotalPagar.Text = 0
            txtTotalPagarDivisa.Text = 0
            mDespeses = 0
            mDespesesDivisa = 0
            mTotalPagar = 0
            mTotalPagarDivisa = 0

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmVencimPagaPaga2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' The confirmation is asked only while Cancel still has its designer Tag "3", that is,
            ' before posting. No keeps the form open with its tables and connection.
            If btnCancelar.Tag = "3" Then
                If MsgBox(Trad(3.001, "Voleu cancel·lar?", False), MsgBoxStyle.YesNo) = MsgBoxResult.No Then e.Cancel = True : Exit Sub
            End If
            ' Geometry is saved and resources are released only when the close goes ahead.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' Each table is cleared and disposed only if it was created. mTableCentres exists only
            ' with OpcióCostos, and the entry tables exist only after Shown or a posting.
            If mTableComptes IsNot Nothing Then
                mTableComptes.Clear()
                mTableComptes.Dispose()
            End If
            If mTableCentres IsNot Nothing Then
                mTableCentres.Clear()
                mTableCentres.Dispose()
            End If
            If mTableAssentCap IsNot Nothing Then
                mTableAssentCap.Clear()
                mTableAssentCap.Dispose()
            End If
            If mTableAssentDet IsNot Nothing Then
                mTableAssentDet.Clear()
                mTableAssentDet.Dispose()
            End If
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
                mConn.Dispose()
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmVencimPagaPaga2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Me.Shown
        ' Recounts the bills, so any mQuants value set by the caller is replaced by the number of
        ' selected rows.
        mQuants = mDGV.SelectedRows.Count

        ' When pbAutoPagamentEfecte holds a header id, the diary picker is hidden and the date
        ' comes from that header's first row. Otherwise the last payment date is reused, or the
        ' calendar opens when there is none yet.
        If pbAutoPagamentEfecte <> 0 Then
            btnTriaDiari.Visible = False
            mSelect = "SELECT * FROM AssentCap Where AscIdCap=" & pbAutoPagamentEfecte
            mAdaptAssentCap = New OleDbDataAdapter(mSelect, mConn)
            mTableAssentCap = New DataTable
            mAdaptAssentCap.Fill(mTableAssentCap)
            If Not mTableAssentCap Is Nothing Then txtData.Text = mTableAssentCap.Rows(0)("AscData")

        Else
            If pbUltimaDataPagament = "" Then
                txtData.Text = ""
                BtnCalendar_Click(Nothing, Nothing)
            Else
                txtData.Text = pbUltimaDataPagament
            End If
        End If
        Select Case mFormaPaga
            Case "TR"
                optTransferència.Checked = True
                txtDescripció.Text = Trim(Me.optTransferència.Text)
            Case "GI"
                optRebut.Checked = True
                txtDescripció.Text = Trim(Me.optRebut.Text)
            Case "XE"
                optXec.Checked = True
                txtDescripció.Text = Trim(Me.optXec.Text)
            Case Else
                optAltres.Checked = True
                txtDescripció.Text = Trim(optAltres.Text)
        End Select
        ' Status mode is preselected, with "PG" as the status that the Accept handler writes into
        ' each paid bill.
        optSituació.Checked = True
        txtSituació.Text = "PG"

        ' Opens the bank picker at once. Its zOmplirDGV call does nothing yet because
        ' mPrimeraActivacio is still True.
        If txtBanc.Text = "" Then BtnTriaBanc_Click(Nothing, Nothing)

        mTotalEfectes = 0
        mTotalEfectesDivisa = 0
        mDivisa = ""
        ' At this point mDespeses is 0, so the posting options show only when more than one bill
        ' is selected.
        zMostrarAmagarOpcions()
        ' Currency amounts are summed only with OpcióDivisa. mDivisa ends as the currency of the
        ' last selected row, and zOmplirDGV uses it for the grouped bank row and the expense rows.
        ' Example: bills of 100 and 250.40 give 350.40 as both the bill total and the total to
        ' pay.
        For Each mRow As DataGridViewRow In mDGV.SelectedRows
            mTotalEfectes += mRow.Cells("VenPagImport").Value
            If LaActual.OpcióDivisa Then
                mTotalEfectesDivisa += mRow.Cells("VenPagImportDivisa").Value
                mDivisa = mRow.Cells("VenPagDivisa").Value
            End If
        Next
        txtEfectesImport.Text = Format(mTotalEfectes, LaActual.NumFormat)
        txtEfectesImportDivisa.Text = Format(mTotalEfectesDivisa, LaActual.NumFormat)
        txtDivisa.Text = mDivisa
        mTotalPagar = mTotalEfectes
        mTotalPagarDivisa = mTotalEfectesDivisa
        txtTotalPagar.Text = txtEfectesImport.Text
        txtTotalPagarDivisa.Text = txtEfectesImportDivisa.Text
        ' Currency controls show only when the currency total is not zero. zOmplirDGV uses the
        ' same test to fill currency cells.
        If mTotalEfectesDivisa <> 0 Then
            txtEfectesImportDivisa.Visible = True
            txtDivisa.Visible = True
            lblImportDivisa.Visible = True
            txtDespesesImportDivisa.Visible = True
            txtTotalPagarDivisa.Visible = True
        End If

        If Not LaActual.OpcióCostos Then
            lblCentreCost.Visible = False
            txtCentreCost.Visible = False
            btnTriaCentreCost.Visible = False
            lblCentreCostDescripció.Visible = False
        End If
        btnTriaCentreCost.Enabled = False

        txtDiariId.Text = LaActual.DiariActiuId
        txtDiariDescripció.Text = LaActual.DiariActiuDescripció
        lblDiari.Visible = LaActual.OpcióMultiDiari
        txtDiariId.Visible = LaActual.OpcióMultiDiari
        btnTriaDiari.Visible = LaActual.OpcióMultiDiari
        txtDiariDescripció.Visible = LaActual.OpcióMultiDiari

        ' The order matters: the flag is cleared, then the columns are created, then the grid is
        ' filled. Filling earlier would address columns by names that do not exist yet.
        mPrimeraActivacio = False
        zConfiguraGrid()
        zOmplirDGV()

    End Sub

#End Region

#Region " Funcions i procediméns locals "
    Private Sub zMostrarAmagarOpcions()
        'Opcions d'assentament
        'Mirar si cal mostrar les opcions
        If mQuants > 1 Or mDespeses <> 0 Then
            optAgrupar.Visible = True
            optDesglossar1.Visible = True
            optDesglossarN.Visible = True
            lblAgrupar.Visible = True
            lblDesglossar1.Visible = True
            lblDesglossarN.Visible = True
            If mDespeses <> 0 Then
                ' Counts for 3 bills with expenses: grouped gives 1 entry of 5 lines, split into 1
                ' gives 1 entry of 8 lines, and split into n gives 4 entries of 2 lines. Without
                ' expenses the counts are 4 lines, 6 lines and 3 entries. These match the rows
                ' zOmplirDGV builds.
                lblAgrupar.Text = "1 " & Trad(18, "Assentament", False) & " " & Trad(102, "amb", False) & " " & mQuants + 2 & " " & Trad(21.021, "Línies", False)
                lblDesglossar1.Text = "1 " & Trad(18, "Assentament", False) & " " & Trad(102, "amb", False) & " " & (mQuants * 2) + 2 & " " & Trad(21.021, "Línies", False)
                lblDesglossarN.Text = mQuants + 1 & " " & Trad(1300, "Assentaments", False) & " " & Trad(102, "amb", False) & " 2 " & Trad(21.021, "Línies", False)
            Else
                lblAgrupar.Text = "1 " & Trad(18, "Assentament", False) & " " & Trad(102, "amb", False) & " " & mQuants + 1 & " " & Trad(21.021, "Línies", False)
                lblDesglossar1.Text = "1 " & Trad(18, "Assentament", False) & " " & Trad(102, "amb", False) & " " & (mQuants * 2) & " " & Trad(21.021, "Línies", False)
                lblDesglossarN.Text = mQuants & " " & Trad(1300, "Assentaments", False) & " " & Trad(102, "amb", False) & " 2 " & Trad(21.021, "Línies", False)
            End If
        Else
            optAgrupar.Visible = False
            optDesglossar1.Visible = False
            optDesglossarN.Visible = False
            lblAgrupar.Visible = False
            lblDesglossar1.Visible = False
            lblDesglossarN.Visible = False
        End If
    End Sub

    Private Sub txtData_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtData.LostFocus
        txtData.Text = ComprovarDates(txtData, True)
    End Sub

#Region "Càrregues"
    Private Sub zConfiguraGrid()
        Try
            ' The grid is unbound. Its rows are cleared and 10 columns are created by index and
            ' then named. zOmplirDGV and zGenerarAssentament read cells by those names.
            DGV1.Rows.Clear()
            With DGV1
                .ColumnCount = 10
                .EnableHeadersVisualStyles = False
                .ColumnHeadersHeight = 18
                .ColumnHeadersVisible = True
                .RowTemplate.Height = 18
            End With
            With DGV1.Columns(0)
                .Name = "Linia"
                .HeaderText = "Lin."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
                .ReadOnly = True
            End With
            With DGV1.Columns(1)
                .Name = "Data"
                .HeaderText = Trad(8, "Data", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 80
                .ReadOnly = True
            End With
            With DGV1.Columns(2)
                .Name = "Compte"
                .HeaderText = Trad(9, "Compte", True)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 60
                .ReadOnly = True
            End With

            With DGV1.Columns(3)
                .Name = "Descripcio"
                .HeaderText = Trad(10, "Descripció", False)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 220
                .ReadOnly = True
            End With
            With DGV1.Columns(4)
                .Name = "Control"
                .HeaderText = "Control"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 130
                .ReadOnly = True
            End With
            With DGV1.Columns(5)
                .Name = "D"
                .HeaderText = "D"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .Width = 80
                .ReadOnly = True
            End With
            With DGV1.Columns(6)
                .Name = "H"
                .HeaderText = "H"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Format = "0.00"
                .Width = 80
                .ReadOnly = True
            End With
            With DGV1.Columns(7)
                .Name = "Divisa"
                .HeaderText = Trad(15, "Div.", True)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 35
                .ReadOnly = True
                ' Currency columns are visible only with OpcióDivisa. zOmplirDGV fills them
                ' whenever the currency total of the bills is not zero.
                .Visible = LaActual.OpcióDivisa
            End With
            With DGV1.Columns(8)
                .Name = "ImportDivisa"
                .HeaderText = Trad(16, "Import Div.", True)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0.00"
                .Width = 70
                .ReadOnly = True
                .Visible = LaActual.OpcióDivisa
            End With
            With DGV1.Columns(9)
                .Name = "VenPagId"
                .HeaderText = "VenPagId"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 50
                .ReadOnly = True
                ' Hidden column holding a bill id on supplier rows and -1 on bank and expense
                ' rows. The Accept handler changes only the bills whose id is not -1.
                .Visible = False
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zOmplirDGV()
        Try
            If mPrimeraActivacio = False Then
                DGV1.Rows.Clear()
                Dim mI As Integer = 0
                Dim mJ As Integer = 0
                Dim mLinia As Integer = 1
                ' In both split modes each bill gives a pair of rows. The bank row comes first,
                ' with H set to the bill amount, VenPagId -1 and the bill's ComDescripció. The
                ' supplier row follows, with D set to the same amount, the control text, the bill
                ' id and the bank label.
                If optDesglossarN.Checked Or optDesglossar1.Checked Then

                    'celes efectes
                    For Each mRow As DataGridViewRow In mDGV.SelectedRows
                        DGV1.Rows.Add()
                        ' Split into n numbers each pair 1 and 2, dates every bank row and shades
                        ' pairs alternately using mJ. zGenerarAssentament starts a new header at
                        ' each bank row.
                        If optDesglossarN.Checked Then
                            DGV1.Rows(mI).Cells("Linia").Value = 1
                        Else
                            DGV1.Rows(mI).Cells("Linia").Value = mLinia
                        End If
                        If mI = 0 Or optDesglossarN.Checked Then DGV1.Rows(mI).Cells("Data").Value = txtData.Text
                        DGV1.Rows(mI).Cells("Compte").Value = txtBanc.Text
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDescripció.Text & "    " & mRow.Cells("ComDescripció").Value
                        DGV1.Rows(mI).Cells("H").Value = mRow.Cells("VenPagImport").Value
                        DGV1.Rows(mI).Cells("VenPagId").Value = -1
                        If mTotalEfectesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = mRow.Cells("VenPagDivisa").Value
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mRow.Cells("VenPagImportDivisa").Value
                        End If
                        If optDesglossarN.Checked Then
                            If mJ Mod 2 = 0 Then
                                DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.White
                            Else
                                DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.LightGray
                            End If
                        Else
                            mLinia += 1
                        End If
                        mI += 1

                        DGV1.Rows.Add()
                        If optDesglossarN.Checked Then
                            DGV1.Rows(mI).Cells("Linia").Value = 2
                        Else
                            DGV1.Rows(mI).Cells("Linia").Value = mLinia
                        End If
                        DGV1.Rows(mI).Cells("Compte").Value = mRow.Cells("VenPagProveidor").Value
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDescripció.Text & "    " & lblBancDescripció.Text
                        DGV1.Rows(mI).Cells("Control").Value = mRow.Cells("VenPagControl").Value
                        DGV1.Rows(mI).Cells("D").Value = mRow.Cells("VenPagImport").Value
                        DGV1.Rows(mI).Cells("VenPagId").Value = mRow.Cells("VenPagId").Value
                        If mTotalEfectesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = mRow.Cells("VenPagDivisa").Value
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mRow.Cells("VenPagImportDivisa").Value
                        End If

                        If optDesglossarN.Checked Then
                            If mJ Mod 2 = 0 Then
                                DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.White
                            Else
                                DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.LightGray
                            End If
                            mJ += 1
                        End If
                        mI += 1
                        mLinia += 1
                    Next

                    'la línia despeses
                    If mDespeses <> 0 Then
                        DGV1.Rows.Add()
                        If optDesglossarN.Checked Then
                            DGV1.Rows(mI).Cells("Linia").Value = 1
                        Else
                            DGV1.Rows(mI).Cells("Linia").Value = mLinia
                        End If
                        If optDesglossarN.Checked Then DGV1.Rows(mI).Cells("Data").Value = txtData.Text
                        DGV1.Rows(mI).Cells("Compte").Value = txtBanc.Text
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDespesesConcepte.Text
                        DGV1.Rows(mI).Cells("H").Value = Format(mDespeses, LaActual.NumFormat)
                        DGV1.Rows(mI).Cells("VenPagId").Value = "-1"
                        If mDespesesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = txtDivisa.Text
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mDespesesDivisa
                        End If
                        DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.WhiteSmoke
                        mI += 1

                        DGV1.Rows.Add()
                        If optDesglossarN.Checked Then
                            DGV1.Rows(mI).Cells("Linia").Value = 2
                        Else
                            DGV1.Rows(mI).Cells("Linia").Value = mLinia + 1
                        End If
                        DGV1.Rows(mI).Cells("Compte").Value = txtDespesesCompte.Text
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDespesesConcepte.Text
                        DGV1.Rows(mI).Cells("D").Value = Format(mDespeses, LaActual.NumFormat)
                        DGV1.Rows(mI).Cells("VenPagId").Value = "-1"
                        If mDespesesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = txtDivisa.Text
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mDespesesDivisa
                        End If
                        DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.WhiteSmoke
                    End If

                Else
                    'amagat per defecte
                    For Each mRow As DataGridViewRow In mDGV.SelectedRows  'celes efectes
                        If mI = 0 Then
                            DGV1.Rows.Add()
                            'capçalera (nyapa)
                            DGV1.Rows(mI).Cells("Linia").Value = mLinia
                            DGV1.Rows(mI).Cells("Data").Value = txtData.Text
                            DGV1.Rows(mI).Cells("Compte").Value = txtBanc.Text
                            DGV1.Rows(mI).Cells("Descripcio").Value = txtDescripció.Text & "(" & mQuants & ")"
                            DGV1.Rows(mI).Cells("H").Value = Format(mTotalEfectes + mDespeses, LaActual.NumFormat)
                            If mTotalEfectesDivisa <> 0 Then
                                DGV1.Rows(mI).Cells("Divisa").Value = txtDivisa.Text
                                DGV1.Rows(mI).Cells("ImportDivisa").Value = Format(mTotalEfectesDivisa + mDespesesDivisa, LaActual.NumFormat)
                            End If
                            DGV1.Rows(mI).Cells("VenPagId").Value = -1
                            DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.LightGray
                            mI += 1
                            mLinia += 1
                        End If

                        ' One D row per bill follows the bank row, numbered in sequence. Each row
                        ' carries the bill id, so the Accept handler can change that bill.
                        DGV1.Rows.Add()
                        DGV1.Rows(mI).Cells("Linia").Value = mLinia
                        DGV1.Rows(mI).Cells("Compte").Value = mRow.Cells("VenPagProveidor").Value
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDescripció.Text & "    " & lblBancDescripció.Text
                        DGV1.Rows(mI).Cells("Control").Value = mRow.Cells("VenPagControl").Value
                        DGV1.Rows(mI).Cells("D").Value = mRow.Cells("VenPagImport").Value
                        DGV1.Rows(mI).Cells("VenPagId").Value = mRow.Cells("VenPagId").Value
                        If mTotalEfectesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = mRow.Cells("VenPagDivisa").Value
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mRow.Cells("VenPagImportDivisa").Value
                        End If
                        DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.White
                        mI += 1
                        mLinia += 1
                    Next

                    'la de despeses si n'hi ha
                    If mDespeses <> 0 Then
                        DGV1.Rows.Add()
                        DGV1.Rows(mI).Cells("Linia").Value = mLinia
                        DGV1.Rows(mI).Cells("Compte").Value = txtDespesesCompte.Text
                        DGV1.Rows(mI).Cells("Descripcio").Value = txtDespesesConcepte.Text
                        DGV1.Rows(mI).Cells("D").Value = Format(mDespeses, LaActual.NumFormat)
                        DGV1.Rows(mI).Cells("VenPagId").Value = "-1"
                        If mDespesesDivisa <> 0 Then
                            DGV1.Rows(mI).Cells("Divisa").Value = txtDivisa.Text
                            DGV1.Rows(mI).Cells("ImportDivisa").Value = mDespesesDivisa
                        End If
                        DGV1.Rows(mI).DefaultCellStyle.BackColor = Drawing.Color.WhiteSmoke
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#End Region

#Region " Boxes "

    Private Sub txtDescripció_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDescripció.LostFocus
        ' The description is copied into every preview row, so the grid is rebuilt whenever the
        ' box loses focus.
        zOmplirDGV()
    End Sub

    Private Sub txtDespesesImport_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDespesesImport.LostFocus
        ' The text is normalised by PuntToComa, parsed, shown again with NumFormat, and the total
        ' to pay is recomputed and rounded to 2 decimals. For example, bills of 1200.50 plus
        ' expenses of 3.25 give 1203.75. Options and grid are refreshed because expenses change
        ' the line counts and add rows.
        txtDespesesImport.Text = PuntToComa(txtDespesesImport.Text, True)
        mDespeses = CDbl(txtDespesesImport.Text)
        txtDespesesImport.Text = Format(mDespeses, LaActual.NumFormat)   'NET 3.5 SENSE DECIMALS 
        mTotalPagar = Math.Round(mTotalEfectes + mDespeses, 2)

        txtTotalPagar.Text = Format(mTotalPagar, LaActual.NumFormat)    'NET 3.5 SENSE DECIMALS
        zMostrarAmagarOpcions()
        zOmplirDGV()
    End Sub

    Private Sub txtDespesesImportDivisa_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDespesesImportDivisa.LostFocus
        ' Currency counterpart of the expense box. The currency total to pay is the currency bills
        ' plus the currency expenses, rounded to 2 decimals.
        txtDespesesImportDivisa.Text = PuntToComa(txtDespesesImportDivisa.Text, True)
        mDespesesDivisa = CDbl(txtDespesesImportDivisa.Text)
        txtDespesesImportDivisa.Text = Format(mDespesesDivisa, LaActual.NumFormat)  'NET 3.5 SENSE DECIMALS
        mTotalPagarDivisa = Math.Round(mTotalEfectesDivisa + mDespesesDivisa, 2)
        txtTotalPagarDivisa.Text = Format(mTotalPagarDivisa, LaActual.NumFormat)  'NET 3.5 SENSE DECIMALS
        zMostrarAmagarOpcions()
        zOmplirDGV()
    End Sub

    Private Sub txtTotalPagar_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtTotalPagar.LostFocus
        txtTotalPagar.Text = PuntToComa(txtTotalPagar.Text, True)
        mTotalPagar = CDbl(txtTotalPagar.Text)
        txtTotalPagar.Text = Format(mTotalPagar, LaActual.NumFormat)   'NET 3.5 SENSE DECIMALS
        ' Editing the total works backwards: expenses are the total minus the bills. A total of
        ' 1210 with bills of 1200.50 gives expenses of 9.50. A total below the bills gives
        ' negative expenses, which still count as non-zero for the options and the expense rows.
        mDespeses = Math.Round(mTotalPagar - mTotalEfectes, 2)
        txtDespesesImport.Text = Format(mDespeses, LaActual.NumFormat)   'NET 3.5 SENSE DECIMALS
        zMostrarAmagarOpcions()
        zOmplirDGV()
    End Sub

    Private Sub txtTotalPagarDivisa_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtTotalPagarDivisa.LostFocus
        txtTotalPagarDivisa.Text = PuntToComa(txtTotalPagarDivisa.Text, True)
        mTotalPagarDivisa = CDbl(txtTotalPagarDivisa.Text)
        txtTotalPagarDivisa.Text = Format(mTotalPagarDivisa, LaActual.NumFormat)     'NET 3.5 SENSE DECIMALS
        ' Currency counterpart: currency expenses are the typed currency total minus the currency
        ' bills, rounded to 2 decimals.
        mDespesesDivisa = Math.Round(mTotalPagarDivisa - mTotalEfectesDivisa, 2)
        txtDespesesImportDivisa.Text = Format(mDespesesDivisa, LaActual.NumFormat)       'NET 3.5 SENSE DECIMALS
        zMostrarAmagarOpcions()
        zOmplirDGV()
    End Sub

    Private Sub txtDespesesConcepte_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDespesesConcepte.LostFocus
        ' The expense concept is the description of both expense rows, so the grid is rebuilt when
        ' it changes.
        zOmplirDGV()
    End Sub
#End Region

End Class
