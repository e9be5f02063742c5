' Edits one cheque deposit, identified by mIngrCapId. The deposit header (date, bank, ledger
' account, amount) lives in a clsGwCCXecIngrCap object, and its cheques are read into a read-only
' grid through an OleDb query. The record is loaded once, on the first activation; after every
' change to the cheque list the grid is reloaded, which resets the amount to the cheques' sum, and
' the header is saved again. Posting checks dates, totals and accounts, then writes a journal
' entry with one credit line per cheque and one debit line to the bank's account, marks each
' posted cheque and stores the entry id on the deposit, after which the form locks editing.
#Region " Imports "

Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

#End Region

Public Class frmCCXecsIngressosFitxa

    ''' <summary>
    ''' Id of the deposit to show. The caller must set it before the form is first activated, since
    ''' zCarregarIngrés and the cheque query read it and nothing here changes it.
    ''' </summary>
    Public mIngrCapId As Long

#Region " Declaracions de variables "

    ''' <summary>
    ''' True from Load until the first Activated event, so the record is loaded only once. Later
    ''' activations, such as returning from a dialog, keep the values being edited on screen instead
    ''' of overwriting them with stored ones.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Set by zComptabilitzar when the user chooses to stop after a failed journal line. It decides
    ''' whether the debit line is written and whether the entry id is stored on the deposit.
    ''' </summary>
    Private mCancelar As Boolean = False
    ''' <summary>
    ''' Deposit header being edited. zCarregarIngrés replaces it with a fresh instance on each load;
    ''' zDesarIngrés, zActualitzarClsIngrés and the button handlers read and write it.
    ''' </summary>
    Private mClsIngrés As New clsGwCCXecIngrCap
    Private mCaixaXecs As String
    ''' <summary>
    ''' Replaced by a new read-only connection on every zCarregarXecs call, which also closes and
    ''' disposes it; the closing handler closes it only if it is still open.
    ''' </summary>
    Private mConn As New OleDbConnection

#End Region

#Region " Rutines de formulari "

    ''' <summary>
    ''' Loads the deposit on the first activation only. The flag is cleared before loading, so the
    ''' load is not repeated on later activations even when it fails.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object,
                ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If mPrimeraActivació = True Then
                mPrimeraActivació = False
                '--------------------------------
                zCarregarIngrés()
                '--------------------------------
                End If
        Catch ex As Exception
            MsgBox(Me.Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the on-screen values into mClsIngrés without saving them, closes the grid connection
    ''' if it is still open, and stores the window position and size for the next Load.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object,
                ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            zActualitzarClsIngrés()
            '---------------------
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
                End If
            '---------------------
            Call FormSettingsDesar(Me.Name, Left, Top, Width, Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user moves to the next field; marking the key handled keeps the
    ''' Enter from reaching the focused control.
    ''' </summary>
    Private Sub Me_KeyPress(ByVal sender As Object,
                ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                '-------------------------------------------
                SendKeys.Send("{TAB}")
                End If
        Catch ex As Exception
            MsgBox(Me.Name & "_KeyPress" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the saved window geometry through the FormSetting functions, passing limits derived
    ''' from the main menu form's size, then translates the captions.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xCtrl As Object

        mPrimeraActivació = True
        '--------------------------
        Try
            Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbfrmMenúGeneral.Width)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbfrmMenúGeneral.Height)
            '----------------------
            Me.Text = Trad(Me.Tag)
            ' Captions are translated from each control's non-empty Tag, with the current text
            ' passed along. Only controls whose name starts with grp or pan, in any letter case,
            ' are searched one level deeper, so controls nested further keep their text.
            For Each xCtrl In Me.Controls
                If xCtrl.tag <> "" Then xCtrl.text = Trad(xCtrl.tag, xCtrl.text)
                If LCase(Strings.Left(xCtrl.name, 3)) = "grp" Or
                        LCase(Strings.Left(xCtrl.name, 3)) = "pan" Then
                    For Each xCtrl1 In xCtrl.Controls
                        If xCtrl1.tag <> "" Then xCtrl1.text = Trad(xCtrl1.tag, xCtrl1.text)
                        Next
                    End If
                Next
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region " Rutines d'esdeveniments "

    ''' <summary>
    ''' Posting is delegated to zComptabilitzar. Its Boolean result is not used here because that
    ''' routine shows its own messages and reloads the form.
    ''' </summary>
    Private Sub btnComptabilitzar_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
            Handles btnComptabilitzar.Click
        Call zComptabilitzar()
    End Sub

    ''' <summary>
    ''' Opens the journal entry created by posting, in consult mode and with no detail line
    ''' preselected. Nothing happens while the deposit has no entry id, that is, while the id is
    ''' below 1.
    ''' </summary>
    Private Sub btnConsultarAssentament_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles btnConsultarAssentament.Click
        Try
            If mClsIngrés.IngrCapAscIdCap < 1 Then Exit Sub
            '--------------------------------------------
            Dim fitxa As New frmAssentamentFitxa
            With fitxa
                .mAsdIdDet = 0
                .mAscIdCap = mClsIngrés.IngrCapAscIdCap
                .mModeConsulta = True
                .mClsComptabilitat = LaActual
                .ShowDialog()
                End With
        Catch ex As Exception
            MsgBox(Me.Name & "_btnConsultarAssentament" & modFuncions.fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first and closes only when zDesarIngrés reports success, so a failed save leaves the
    ''' form open with its edits.
    ''' </summary>
    Private Sub btnDesar_i_Sortir_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        If zDesarIngrés() Then Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button; the form closes only when Eliminar
    ''' reports success.
    ''' </summary>
    Private Sub btnEliminarIngrés_Click(sender As Object, e As EventArgs) Handles btnEliminarIngrés.Click
        Dim resposta As String = Trad("Segur que voleu eliminar tot l'ingrés ?{ES}Seguro que desea eliminar todo el ingreso ?")
        If MsgBox(resposta, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If mClsIngrés.Eliminar(LaActual) Then Me.Close()
            End If
    End Sub'21MAR2019

    ''' <summary>
    ''' Deletes the cheque in the selected grid row after confirmation, showing its id and its
    ''' amount formatted in euros. Reloading the grid recomputes the total and copies it into the
    ''' amount box, and the save then stores that new amount on the deposit.
    ''' </summary>
    Private Sub btnEliminarXec_Click(sender As Object, e As EventArgs) Handles btnEliminarXec.Click
        Dim mIngrDetXec As Long = 0
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            '------------------------------------------
            mIngrDetXec = dgv1.CurrentRow.Cells("IngrDetXec").Value
            Dim resposta As String = Trad("Voleu eliminar aquest xec ?{ES}Desea eliminar este cheque ?") & fCR(1) & CStr(mIngrDetXec) & "   " & Format(dgv1.CurrentRow.Cells("XecImport").Value, "#,0.00 €")
            If MsgBox(resposta, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mClsIngrés.EliminarXec(LaActual, mIngrDetXec)
                zCarregarXecs()
                zDesarIngrés()
                End If
        Catch ex As Exception
            MsgBox(Me.Name & "btnEliminarXec_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub'21MAR2019

    ''' <summary>
    ''' Prints the deposit with the ccIngrésXecs.rpt report from the application folder. Every
    ''' report table is pointed at the current accounting database path and password, and the
    ''' language, company name and deposit id are passed as parameters. The viewer is shown
    ''' modeless, so this form stays usable.
    ''' </summary>
    Private Sub btnLlistar_Click(ByVal sender As System.Object,
                ByVal e As System.EventArgs) Handles btnLlistar.Click
        Cursor = Cursors.WaitCursor
        Dim CryFitxer As New frmCrViewer
        Dim crtableLogoninfos As New TableLogOnInfos
        Dim crtableLogoninfo As New TableLogOnInfo
        Dim crConnectionInfo As New ConnectionInfo
        Dim CrTables As Tables
        Try
            CryFitxer.mCryRpt.Load(Application.StartupPath & "\ccIngrésXecs.rpt")
            With crConnectionInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
                End With
            CrTables = CryFitxer.mCryRpt.Database.Tables
            ' Each table's logon info is replaced before the report runs; otherwise the tables
            ' would keep the connection stored in the report file.
            For Each CrTable In CrTables
                crtableLogoninfo = CrTable.LogOnInfo
                crtableLogoninfo.ConnectionInfo = crConnectionInfo
                CrTable.ApplyLogOnInfo(crtableLogoninfo)
                Next
            '----------- Defineix el Text dels paràmetres
            PasParamCR(CryFitxer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(CryFitxer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            ' The deposit id parameter selects which deposit the report prints.
            PasParamCR(CryFitxer.mCryRpt, "pIngrés", mClsIngrés.IngrCapId)

            With CryFitxer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = CryFitxer.mCryRpt
                .Refresh()
                End With

            With CryFitxer
                .Text = .Text & ":  " & Me.Text
                '------------------------------
                .Show()
                End With
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick cheques in frmCCXecs selection mode. The picked ids come back in the
    ''' shared pbTriats collection, which is cleared first so earlier picks are not reused.
    ''' </summary>
    Private Sub btnNouXec_Click(sender As Object, e As EventArgs) Handles btnNouXec.Click
        Dim mXec As Long
        Dim mCol As New Collection
        Dim fitxa As New frmCCXecs

        Try
            Call modGemWinComú.pbTriats.Clear()
            '---------------------------------
            With fitxa
                .mModeTria = True
                .ShowDialog()
                End With
            fitxa.Dispose()
            '--------------
            If modGemWinComú.pbTriats.Count > 0 Then
                ' Ids already present in the grid's XecId column are dropped by setting mXec to
                ' zero. For example, picking 5 and 7 while 7 is already listed adds only 5; if
                ' every pick is already listed, nothing is added or saved.
                For Each xXec In modGemWinComú.pbTriats
                    mXec = xXec
                    For Each row As DataGridViewRow In dgv1.Rows
                        If row.Cells("XecId").Value = mXec Then
                            mXec = 0
                            Exit For
                            End If
                        Next
                    If mXec <> 0 Then
                        mCol.Add(mXec)
                        End If
                    Next
                '----------------------
                If mCol.Count > 0 Then
                    ' After adding, the grid is reloaded so the amount box shows the new sum, and
                    ' the save then stores that amount.
                    Call mClsIngrés.AfegirXecs(LaActual, mCol)
                    Call zCarregarXecs()
                    '---------------------------
                    Call zDesarIngrés()
                    End If
                End If
        Catch ex As Exception
            MsgBox(Me.Name & "btnNouXec_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the bank picker starting from the current code. The bank details are refreshed only
    ''' when the returned code is non-empty and different, so cancelling or choosing the same bank
    ''' changes nothing.
    ''' </summary>
    Private Sub btnTriaBanc_Click(ByVal sender As System.Object,
            ByVal e As System.EventArgs) Handles btnTriaBanc.Click
        Dim mCodi As String

        mCodi = TriaBanc(txtIngrCapBanc.Text)
        If mCodi <> txtIngrCapBanc.Text And mCodi <> "" Then
            txtIngrCapBanc.Text = mCodi
            zMostrarDadesBanc()
            End If
    End Sub

#End Region

#Region " Rutines privades "

    ''' <summary>
    ''' Copies the editable header values into mClsIngrés without saving. Unlike zDesarIngrés, it
    ''' leaves the id and the entry id untouched. The amount text is converted implicitly, so
    ''' non-numeric text raises an error.
    ''' </summary>
    Private Sub zActualitzarClsIngrés()
        With mClsIngrés
            .IngrCapData = dtpIngrCapData.Value
            .IngrCapBanc = txtIngrCapBanc.Text
            .IngrCapCaixa = lblIngrCapCaixa.Text
            .IngrCapImport = txtIngrCapImport.Text
            End With
    End Sub

    ''' <summary>
    ''' Shared, so other forms can call it. When the accounting has a default cost centre, it warns
    ''' that the account needs one, names it and returns it. Otherwise it warns that none exists and
    ''' returns an empty string, which callers treat as a reason to stop. The # in the message is
    ''' replaced by the account code after translation.
    ''' </summary>
    Friend Shared Function zAplicarCentreCost(xCompte As String,
                xComptabilitat As clsGwComptabilitat) As String
        Dim mCentreCost As String = ""
        Dim missatge As String = ""

        Try
            If xComptabilitat.CentreCostPredeterminat <> "" Then
                missatge = "Al compte # li cal un centre de cost." & fCR(1) &
                        "se li aplicarà el centre de cost {ES}La cuenta # precisa de un centro de coste." & fCR(1) &
                        "se le aplicará el centro de coste "
                missatge = Replace(Trad(missatge), "#", xCompte)
                MsgBox(missatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                mCentreCost = xComptabilitat.CentreCostPredeterminat
            Else
                missatge = "Al compte # li cal un centre de cost i aquesta comptabilitat no té cap centre de cost predeterminat." &
                        "{ES}La cuenta # precisa de un centro de coste y esta contabilidad no cuenta con ningún centro de coste predeterminado."
                missatge = Replace(Trad(missatge), "#", xCompte)
                MsgBox(missatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                mCentreCost = ""
                End If
        Catch ex As Exception
            MsgBox("frmCCXecsIngressosFitxa zAplicarCentreCost" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return mCentreCost
    End Function

    ''' <summary>
    ''' Editing is allowed only while the deposit has no journal entry, that is, while the entry id
    ''' is 0. In that case the date, the bank and every change button are usable, and the status
    ''' label turns yellow with the pending text. Once posted, those controls are locked or hidden,
    ''' the label takes the form's colour with the posted text, and only the consult button appears,
    ''' which needs an id above 0.
    ''' </summary>
    Private Sub zBloquejarControls()
        With mClsIngrés
            dtpIngrCapData.Enabled = .IngrCapAscIdCap = 0
            txtIngrCapBanc.ReadOnly = .IngrCapAscIdCap <> 0
            btnTriaBanc.Visible = .IngrCapAscIdCap = 0
            btnEliminarXec.Visible = .IngrCapAscIdCap = 0
            btnEliminarIngrés.Visible = .IngrCapAscIdCap = 0
            btnNouXec.Visible = .IngrCapAscIdCap = 0
            btnComptabilitzar.Visible = .IngrCapAscIdCap = 0
            lblPendentDeComptabilitzar.BackColor = IIf(.IngrCapAscIdCap = 0, Color.Yellow, BackColor)
            lblPendentDeComptabilitzar.Text = IIf(.IngrCapAscIdCap = 0,
                    Trad("Pendent de comptabilitzar{ES}Pendiente de contabilizar"),
                    Trad("Ingrés comptabilitzat{ES}Ingreso contabilizado"))
            btnConsultarAssentament.Visible = .IngrCapAscIdCap > 0
            End With
    End Sub

    ''' <summary>
    ''' Reloads the deposit from the database into a new object and fills the controls; an empty
    ''' stored date (pbDataBuida) shows as today. It then loads the cheques, which overwrites the
    ''' amount box with their sum, and locks the controls to match the posting state. It runs on the
    ''' first activation and again at the end of posting.
    ''' </summary>
    Private Sub zCarregarIngrés()

        Try
            mClsIngrés = New clsGwCCXecIngrCap
            mClsIngrés.Carregar(LaActual, mIngrCapId)
            '------------------------
            With mClsIngrés
                txtIngrCapId.Text = mIngrCapId
                txtIngrCapBanc.Text = .IngrCapBanc
                lblBanNom.Text = .ClsBanc.BanNom
                lblxIBAN444210.Text = .ClsBanc.xIBAN_4_4_4_2_10()
                lblIngrCapCaixa.Text = .IngrCapCaixa
                lblComDescripció.Text = .ClsCaixa.ComDescripció
                dtpIngrCapData.Value = IIf(.IngrCapData = pbDataBuida, Today(), .IngrCapData)
                txtIngrCapImport.Text = .IngrCapImport
                lblIngrCapAscIdCap.Text = .IngrCapAscIdCap
                End With
            '-----------------
            Call zCarregarXecs()
            '-----------------
            Call zBloquejarControls()
        Catch ex As Exception
            MsgBox("zCarregarIngrés" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Queries the deposit's detail rows together with their cheque data and the client account
    ''' description. The left joins keep a detail row even when its cheque or client account is
    ''' missing, leaving those columns empty. The grid is made read-only and the navigator hides add
    ''' and delete, so changes go only through the buttons.
    ''' </summary>
    Private Sub zCarregarXecs(Optional xXecId As Long = 0)
        Dim select1 As String

        Try

            select1 = "SELECT ccIngrDet.*, ccXecs.*, Comptes.ComDescripció FROM (ccIngrDet LEFT JOIN ccXecs ON ccIngrDet.IngrDetXec = ccXecs.XecId) LEFT JOIN Comptes ON ccXecs.XecClient = Comptes.ComCodi Where IngrDetIngrés = " &
                    mIngrCapId &
                    " Order by IngrDetId"
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            '----------------------------------
            mConn.Open()
            Dim adapter = New OleDb.OleDbDataAdapter(select1, mConn)
            Dim dt As DataTable = New DataTable
            adapter.Fill(dt)
            ' The view is also sorted by detail id, matching the query order once it is bound to
            ' the grid.
            dt.DefaultView.Sort = "IngrDetId"
            '----------------------------------
            BS_DGV.DataSource = dt
            BS_DGV.Filter = ""
            '--------------------------------------------
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
                End With
            '-----------------------------------------
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Column order, width, header and alignment are set only when rows came back. The
            ' xIndex counter gives each listed column the next display position, starting at 0.
            If dt.Rows.Count > 0 Then
                Dim xIndex As Integer = 0
                With dgv1.Columns("IngrDetXec")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 62
                    .HeaderText = Trad("Xec{ES}Cheque")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                xIndex += 1
                With dgv1.Columns("XecNúmero")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 80
                    .HeaderText = "Número"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("XecBanc")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 90
                    .HeaderText = Trad("Banc{ES}Banco")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("XecDataValor")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad("Data valor{ES}Fecha valor")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                xIndex += 1
                With dgv1.Columns("XecImport")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad(11, "Import")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                    End With
                xIndex += 1
                With dgv1.Columns("XecSituació")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Sit."
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("XecDataSituació")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad("Data situació{ES}Fecha situación")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End With
                xIndex += 1
                With dgv1.Columns("XecClient")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad("Client{ES}Cliente")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("ComDescripció")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 220
                    .HeaderText = ""
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("XecCaixa")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 70
                    .HeaderText = Trad("Caixa{ES}Caja")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("IngrDetObservació")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 250
                    .HeaderText = Trad(82, "Observacions")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                xIndex += 1
                With dgv1.Columns("XecObservacions")
                    .DisplayIndex = xIndex
                    .Visible = True
                    .Width = 250
                    .HeaderText = Trad(82, "Observacions")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    End With
                End If
            mConn.Close()
            mConn.Dispose()
            '--------------
            txtTotal.Text = Format(mClsIngrés.xXecsSuma(LaActual, mIngrCapId), "#,0.00")
            txtIngrCapImport.Text = txtTotal.Text
        Catch ex As Exception
            MsgBox(Me.Name & " zCarregarXecs" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Posts the deposit to the accounting. The checks run in order, and each one shows its own
    ''' message and exits. Saving must succeed; the date must fall inside the fiscal year and after
    ''' any lock date; the amount must equal the cheque sum to two decimals; the deposit's account
    ''' must be operative and get a cost centre if it requires one; every cheque's cash account must
    ''' be operative; and an active journal must be chosen.
    ''' </summary>
    Private Function zComptabilitzar() As Boolean
        Dim xMissatge1 As String = ""
        Dim mCentreCost As String = ""
        Dim resposta As String = ""
        Dim xCompte As New clsGwCompte
        Dim xXec As New clsGwCCXec

        zComptabilitzar = False
        mCancelar = False

        Try
            '------------------------------------------------
            'Comprovacions inicials
            '------------------------------------------------
            If Not zDesarIngrés() Then Exit Function
            '--------------------------------------
            With mClsIngrés
                If Not LaActual.ÉsExercici(.IngrCapData) Then
                    xMissatge1 = "(" & .IngrCapData & ")" &
                            fCR(1) & Trad(8.014, "La data és fora de l'exercici.") &
                            fCR(1) & LaActual.DataInici & " - " & LaActual.DataFi
                    MsgBox(xMissatge1, MsgBoxStyle.Exclamation)
                    Exit Function
                    End If
                '--------
                If LaActual.DataBloqueig <> pbDataBuida Then
                    If .IngrCapData <= LaActual.DataBloqueig Then
                        xMissatge1 = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:") & "  " & LaActual.DataBloqueig &
                            fCR(1) & Trad(3.002, "Procés cancelat.")
                        MsgBox(xMissatge1, MsgBoxStyle.Exclamation)
                        Exit Function
                        End If
                    End If
                '--------
                If Math.Round(.IngrCapImport, 2) <> Math.Round(.xXecsSuma(LaActual, .IngrCapId), 2) Then
                    xMissatge1 = Trad("La suma de xecs no quadra amb l'import de l'ingrés{ES}La suma de cheques no cuadra con el importe del ingreso")
                    MsgBox(xMissatge1, MsgBoxStyle.Exclamation)
                    Exit Function
                    End If
                '--------
                'Aquesta comprovació ja no es fa a nivell de caixa, sinó del banc
                '(codificat fa temps):
                xCompte.Carregar(LaActual, .IngrCapCaixa, Nothing)
                If xCompte.ComÉsOperatiu = False Then
                    txtIngrCapBanc.Focus()
                    xMissatge1 = Trad("El compte del banc no és operatiu: {ES}La cuenta del banco no es operativa: ") & .IngrCapCaixa
                    MsgBox(xMissatge1, MsgBoxStyle.Exclamation)
                    Exit Function
                    End If
                '--------
                If xCompte.ComCalCentreCost Then
                    mCentreCost = zAplicarCentreCost(.IngrCapCaixa, LaActual)
                    If mCentreCost = "" Then Exit Function
                    End If
                End With
            '--------
            For Each xRow As DataGridViewRow In dgv1.Rows
                xXec.Carregar(LaActual, xRow.Cells("IngrDetXec").Value)
                xCompte.Carregar(LaActual, xXec.XecCaixa, Nothing)
                If xCompte.ComÉsOperatiu = False Then
                    xMissatge1 = Trad("El compte del xec no és operatiu: {ES}La cuenta de caja del cheque no es operativa: ") & xRow.Cells("IngrDetXec").Value
                    MsgBox(xMissatge1, MsgBoxStyle.Exclamation)
                    Exit Function
                    End If
                Next
            '--------
            If Not EscollirDiariActiu(LaActual) Then Exit Function
            '----------------------------------------------------------------------
            Dim xCap As New clsGwAssentCap
            Dim xDet As New clsGwAssentDet
            Dim xLínia As Integer = 0
            ' The header takes the next number of the active journal and the deposit date. If it
            ' cannot be created, nothing else is written.
            With xCap
                .Buidar()
                .ClsComptabilitat = LaActual
                '-------------
                .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
                .AscData = mClsIngrés.IngrCapData
                .AscDiari = LaActual.DiariActiuId
                If Not .CrearNouAssentCap() Then
                    MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                    Exit Function
                    End If
                End With
            '---------
            Cursor = Cursors.WaitCursor
            ' Writes one credit (H) line per grid row, numbered from 1, posting the cheque amount
            ' to the cheque's current cash account. The description is cut to 35 characters, and
            ' the cheque number and bank are used as control text cut to 60.
            For Each xRow As DataGridViewRow In dgv1.Rows
                '------
                'Carrego l'xec, doncs hi necessito algunes dades ja emplenades a partir
                'de l'ingrés:
                xXec.Carregar(LaActual, xRow.Cells("IngrDetXec").Value)
                '------
                With xDet
                    xLínia += 1
                    .Buidar()
                    .AsdIdCap = xCap.AscIdCap
                    .AsdLínia = xLínia
                    .AsdCompte = xXec.XecCaixa
                    .AsdCentreCost = ""
                    .AsdDH = "H"
                    .AsdDescripció = Strings.Left("Ingr. " & mClsIngrés.IngrCapId & " " & xRow.Cells("IngrDetObservació").Value, 35)
                    .AsdControl = Strings.Left(Trim(xXec.XecNúmero) & "/" & Trim(xXec.XecBanc), 60)
                    .AsdImport = Math.Round(xXec.XecImport, 2)
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0.0
                    .AsdTipus = "C"
                    .clsAssentCap = xCap
                    End With
                '------
                If Not xDet.CrearNouAssentDet(Nothing) Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        mCancelar = True
                        Exit For
                        End If
                Else 'If Not xDet.CrearNouAssentDet() Then
                    If Not xDet.AcumularAssentament(1) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                            Exit For
                            End If
                        Else 'If Not xDet.AcumularAssentament(1) Then
                        '--------
                        xXec.XecSituació = "C"
                        xXec.XecCaixa = mClsIngrés.IngrCapCaixa  '02SET2013. Abans "" - vol dir que no s'ha recompost i ha deixat de ser en cartera per passar a "cancel·lat"
                        xXec.XecDataSituació = mClsIngrés.IngrCapData
                        xXec.Desar(LaActual)
                        End If 'If Not xDet.AcumularAssentament(1) Then
                    End If 'If Not xDet.CrearNouAssentDet() Then
                Next
            '------
            If Not mCancelar Then
                '--------------------------------------------------
                'Escriptura del descompte comptat amb centre cost:
                '--------------------------------------------------
                With xDet
                    .Buidar()
                    xLínia += 1
                    .AsdIdCap = xCap.AscIdCap
                    .AsdLínia = xLínia
                    .AsdCompte = mClsIngrés.IngrCapCaixa
                    .AsdCentreCost = mCentreCost
                    .AsdControl = mClsIngrés.IngrCapId
                    .AsdDH = "D"
                    .AsdDescripció = Trad("Ingrés de xecs núm.{ES}Ingreso de cheques núm.")
                    .AsdImport = Math.Round(mClsIngrés.IngrCapImport, 2)
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0.0
                    .AsdTipus = ""
                    .clsAssentCap = xCap
                    If Not .CrearNouAssentDet(Nothing) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                            End If
                    Else
                        If Not .AcumularAssentament(1) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                mCancelar = True
                                End If
                            End If
                        End If
                    End With
                End If 'If Not mCancelar Then
            '------
            If Not mCancelar Then
                ' Storing the entry id on the deposit is what marks it as posted. The reload that
                ' follows then makes zBloquejarControls lock the form.
                mClsIngrés.IngrCapAscIdCap = xCap.AscIdCap
                mClsIngrés.Desar(LaActual)
                Cursor = Cursors.Default
                MsgBox(Trad(201, "Procés finalitzat"), MsgBoxStyle.OkOnly)
            Else
                Cursor = Cursors.Default
                MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                End If
            '----------------------------------------------------------
            zCarregarIngrés()
            '----------------------------------------------------------
        Catch ex As Exception
            MsgBox(Me.Name & "btnComptabilitzar_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Copies every header control into mClsIngrés, including the id and the entry id shown in the
    ''' labels, and returns the result of Desar. The text values are converted implicitly, and a
    ''' conversion error propagates to the caller.
    ''' </summary>
    Private Function zDesarIngrés() As Boolean

        zDesarIngrés = False
        '-------------------
        With mClsIngrés
            .IngrCapId = txtIngrCapId.Text
            .IngrCapData = dtpIngrCapData.Value
            .IngrCapBanc = txtIngrCapBanc.Text
            .IngrCapAscIdCap = lblIngrCapAscIdCap.Text
            .IngrCapCaixa = lblIngrCapCaixa.Text
            .IngrCapImport = txtIngrCapImport.Text
            zDesarIngrés = .Desar(LaActual)
            End With
    End Function

    ''' <summary>
    ''' Loads the bank whose code is in the bank box. When the bank is found, its stored code
    ''' replaces the typed text. The name, the formatted IBAN and the bank's ledger account are
    ''' shown; the account goes into the label that zDesarIngrés saves as the deposit's account, and
    ''' its description is then loaded from that account.
    ''' </summary>
    Private Sub zMostrarDadesBanc()
        Dim mBanc As New clsGwBanc
        Dim mCompte As New clsGwCompte

        mBanc.Carregar(LaActual, txtIngrCapBanc.Text)
        With mBanc
            If .BanCodi <> "" Then txtIngrCapBanc.Text = .BanCodi
            lblBanNom.Text = .BanNom
            lblxIBAN444210.Text = .xIBAN_4_4_4_2_10()
            lblIngrCapCaixa.Text = .BanCompte
            mCompte.Carregar(LaActual, .BanCompte, Nothing)
            lblComDescripció.Text = mCompte.ComDescripció
            End With
    End Sub

#End Region

End Class
