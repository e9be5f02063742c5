' Manages one bank transfer, identified by mTrBnCapId, together with its lines. Each line is a
' supplier payment due item. From this form the user can add, edit and remove lines, post the
' transfer to the books or reverse that posting, print it, and export it as a SEPA 34-14 text or
' XML file. The shared state is mClsTransfer. zCarregarTransfer rebuilds it from the database and
' then refreshes the labels, the grid and the lock state. Almost every action first calls
' zDesarTransfer to copy the form fields into mClsTransfer and save them, then does its own work,
' then calls zCarregarTransfer again. That order keeps unsaved header edits from being lost when
' the reload replaces the object.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Public Class frmTransferenciaBancaria

    ''' <summary>
    ''' The caller must set this before the form is first activated. Both loaders select by it, and
    ''' nothing in this form changes it.
    ''' </summary>
    Public mTrBnCapId As Long
    ''' <summary>
    ''' Makes the load run on the first Activated event only. Later activations, such as when a
    ''' modal dialog opened from here closes, do not reload and so do not overwrite what is on
    ''' screen.
    ''' </summary>
    Private mPrimeraActivació As Boolean = True

    ''' <summary>
    ''' Set when the user chooses to cancel after a journal line fails in zComptabilitzar, and reset
    ''' at the start of each run. Once set, it ends the line loop, skips the bank line and skips
    ''' recording the posting id.
    ''' </summary>
    Private mCancelar As Boolean = False
    ''' <summary>
    ''' zCarregarTransfer replaces this with a new instance each time. Form edits reach it only
    ''' through zActualitzarClsTransfer, so anything typed but not yet copied across lives only in
    ''' the controls.
    ''' </summary>
    Private mClsTransfer As New clsGWTransferBancCap
    ''' <summary>
    ''' zCarregarEfectesTransfer reassigns this with a read-only connection string and closes it
    ''' after filling the grid. FormClosing closes it as well in case an exception left it open.
    ''' </summary>
    Private mConn As New System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' btnNouEfecte_Click stores here the id of a picked due item that was already in the grid.
    ''' </summary>
    Private mTrBnDetVenPagId As Long

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Refresh paints the form before the load runs, because the load can stop on a message box
        ' asking whether to correct the amount.
        If mPrimeraActivació Then
            mPrimeraActivació = False
            Me.Refresh()
            zCarregarTransfer()
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The connection is closed before the geometry is saved, and both steps share one
            ' handler so that an error in either shows a message instead of blocking the close.
            If mConn.State <> ConnectionState.Closed Then
                mConn.Close()
            End If
            ' Saves the position and size under Me.Name, which is the key Me_Load reads back.
            Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            ' The reverse panel is placed exactly over the post panel. zBloquejarControls always
            ' shows one of the two and hides the other, so they share the same spot.
            panDescomptabilitzar.Left = panComptabilitzar.Left
            panDescomptabilitzar.Top = panComptabilitzar.Top

            ' Restores the geometry saved by Me_FormClosing under Me.Name. Top and left are passed
            ' 10, 0 and three quarters of pbYmax or pbXmax. Width and height are passed the
            ' designer size, the MinimumSize and the full pbXmax or pbYmax.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

            'Traduir els controls del Formulari actiu
            For Each ctl In Me.Controls
                ' A control with a non-empty Tag gets its text from Trad, using the tag together
                ' with the current text. Only one nested level is visited, and only inside
                ' controls whose name starts with grp or pan in any case. Controls nested deeper
                ' keep their designer text.
                If (ctl.tag <> "") Then ctl.text = Trad(ctl.tag, ctl.text)
                If (LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Or LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "pan") Then
                    For Each ctl2 In ctl.Controls
                        If (ctl2.tag <> "") Then ctl2.text = Trad(ctl2.tag, ctl2.text)
                    Next
                End If
            Next

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub btnLlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLlistar.Click
        ' Saves first so the report reads the values on screen. If the save fails, nothing is
        ' printed.
        If zDesarTransfer() Then zLlistar(Me, mClsTransfer.TrBnCapId)
    End Sub

    ''' <summary>
    ''' Lists the transfer xTrBnCapId on Transferencia.rpt, from its card or from the list window
    ''' (frmTransferenciesBancaries) xForm.
    ''' </summary>
    Friend Shared Sub zLlistar(ByVal xForm As Form, ByVal xTrBnCapId As Long)
        ' The wait cursor is set outside the Try, so both the success path and the Catch put the
        ' default cursor back on xForm.
        xForm.Cursor = Cursors.WaitCursor
        Dim fViewer As New frmCrViewer
        Dim TLInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim TLInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim ConInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim CrTables As CrystalDecisions.CrystalReports.Engine.Tables

        Try

            ' The report file is loaded from the application folder. A missing or unreadable file
            ' lands in the Catch.
            fViewer.mCryRpt.Load(Application.StartupPath & "\Transferencia.rpt")
            With ConInfo
                .DatabaseName = LaActual.Camí
                .Password = LaActual.PasswordMDB
            End With

            CrTables = fViewer.mCryRpt.Database.Tables
            ' Gives every table of the report the same database path and password as the current
            ' books, so the report reads the same data file the forms use.
            For Each CrTable In CrTables
                TLInfo = CrTable.LogOnInfo
                TLInfo.ConnectionInfo = ConInfo
                CrTable.ApplyLogOnInfo(TLInfo)
            Next

            ' The report receives the language, the company name and the transfer id. The id is
            ' what limits it to this transfer.
            PasParamCR(fViewer.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(fViewer.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(fViewer.mCryRpt, "pTransferencia", xTrBnCapId)

            With fViewer.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = fViewer.mCryRpt
                .Refresh()
            End With
            ' The viewer title gets the caller's title appended. The viewer is shown modeless, so
            ' the caller stays usable while it is open.
            fViewer.Text = fViewer.Text & ":   " & xForm.Text
            fViewer.Show()

            xForm.Cursor = Cursors.Default

        Catch ex As Exception
            xForm.Cursor = Cursors.Default
            MsgBox(xForm.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNouEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNouEfecte.Click
        Dim mEfectesPerAfegir As New Collection
        Dim fVencPagad As New frmVencimPaga
        Dim mNouId As Long
        Dim mÉsUn As Boolean

        Try

            ' pbTriats is a shared collection that the picker fills. Clearing it first keeps ids
            ' from an earlier pick from being added again.
            pbTriats.Clear()

            With fVencPagad
                ' Turns the due-item list into a modal picker: the menu is hidden and the accept
                ' and cancel buttons are shown. Its choices come back through pbTriats.
                .MenuStrip1.Visible = False : .btnAcceptar.Visible = True : .btnCancelar.Visible = True
                .ShowDialog()
            End With
            fVencPagad.Dispose()

            If pbTriats.Count > 0 Then
                ' Each picked id is compared with the VenPagId of every grid row, and an id
                ' already present is dropped. For example, with ids 12 and 15 picked and 15
                ' already listed, only 12 reaches AfegirEfectes.
                For Each xId As Long In pbTriats
                    mNouId = xId
                    mÉsUn = True
                    For Each fdgvr As DataGridViewRow In dgvDet.Rows
                        If fdgvr.Cells("VenPagId").Value = xId Then
                            mTrBnDetVenPagId = xId
                            mNouId = 0
                            mÉsUn = False
                            Exit For
                        End If
                    Next
                    If mÉsUn Then
                        mEfectesPerAfegir.Add(mNouId)
                    End If
                Next

                If mEfectesPerAfegir.Count > 0 Then
                    ' Saves the header before the lines change, because the reload that follows
                    ' would otherwise discard unsaved header edits. A failed save does not stop
                    ' the add.
                    zDesarTransfer()
                    Call mClsTransfer.AfegirEfectes(LaActual, mEfectesPerAfegir)
                    Call zCarregarTransfer()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminarEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarEfecte.Click
        Dim mTrBnDetId As Long = 0
        Dim Missatge As String = ""
        Try
            If Not IsNothing(dgvDet.CurrentRow) Then
                With dgvDet.CurrentRow
                    mTrBnDetId = .Cells("TrBnDetId").Value
                    ' The confirmation shows the account description and the line amount, and its
                    ' default button is No, so pressing Enter does not delete.
                    Missatge = .Cells("ComDescripció").Value _
                    & fCR(1) & .Cells("TrBnDetImport").Value & " €" _
                    & fCR(2) & Trad("Voleu treure aquest efecte de la transferència ?{ES}Desea quitar este efecto de la transferencia ?")
                End With
                If MsgBox(Missatge, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Saves the header, deletes the line by its TrBnDetId, then reloads so the
                    ' count, the total and the amount mismatch check reflect the removal.
                    zDesarTransfer()
                    Call mClsTransfer.EliminarEfecte(LaActual, mTrBnDetId)
                    Call zCarregarTransfer()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminarTransferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminarTransferencia.Click
        Dim Missatge As String = Trad("Segur que voleu eliminar TOTA la transferència ?{ES}Seguro que desea eliminar TODA la transferencia ?")
        If MsgBox(Missatge, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The form closes only when Eliminar reports success. No save runs first, because the
            ' whole transfer is being removed.
            If mClsTransfer.Eliminar(LaActual) Then Me.Close()
        End If
    End Sub

    Private Sub btnModificarEfecte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificarEfecte.Click
        Dim fTrBnDet As New frmTransferenciaBancariaDet
        Dim mTrBnDetId As Long = 0

        Try

            If Not IsNothing(dgvDet.CurrentRow) Then
                With dgvDet.CurrentRow
                    mTrBnDetId = .Cells("TrBnDetId").Value
                End With
                ' A zero id skips the edit entirely.
                If mTrBnDetId <> 0 Then
                    ' Saves the header before the modal line editor opens and reloads after it
                    ' closes, so changes made there show up in the grid and the totals.
                    zDesarTransfer()
                    With fTrBnDet
                        .mTrBnDetId = mTrBnDetId
                        .ShowDialog()
                        .Dispose()
                    End With
                    zCarregarTransfer()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnDesar_i_Sortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesar_i_Sortir.Click
        ' Closes only after a successful save, so a failed save leaves the form open with its
        ' edits.
        If zDesarTransfer() Then Me.Close()
    End Sub

    Private Sub btnTriaBanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaBanc.Click
        ' TriaBanc receives the current code. Only a non-empty result that differs from the
        ' current code replaces it and refreshes the bank labels.
        Dim xBancSeleccionat As String = TriaBanc(txtTrBnCapBanCodi.Text)
        If xBancSeleccionat <> txtTrBnCapBanCodi.Text And xBancSeleccionat <> "" Then
            txtTrBnCapBanCodi.Text = xBancSeleccionat
            zMostrarDadesBanc()
        End If
    End Sub

    Private Sub txtTrBnCapBanCodi_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTrBnCapBanCodi.Validated
        ' Refreshes the bank labels when the user leaves the box. The code reaches mClsTransfer
        ' only at the next zDesarTransfer.
        zMostrarDadesBanc()
    End Sub


    ' ---------------------------------------------------------------------------------------------------------------------------------------
    ' ---------------------------------------------------------------------------------------------------------------------------------------
    ' ---------------------------------------------------------------------------------------------------------------------------------------


    Private Sub zActualitzarClsTransfer()
        ' Copies the editable header fields into mClsTransfer. Every save goes through
        ' zDesarTransfer, which calls this first. The amount is handed over as the text of its
        ' box, so it is converted implicitly under Option Strict Off.
        With mClsTransfer
            .TrBnCapDataCreació = dtpTrBnCapDataCreació.Value
            .TrBnCapDataExecució = dtpTrBnCapDataExecució.Value
            .TrBnCapBanCodi = txtTrBnCapBanCodi.Text
            .TrBnCapImport = txtTrBnCapImport.Text
            .TrBnCapObservacions = txtTrBnCapObservacions.Text
        End With
    End Sub

    Private Sub zBloquejarControls()
        ' A non-zero TrBnCapAscIdCap means the transfer is posted. zComptabilitzar sets it to the
        ' journal header id and resets it to 0 on reversal. While posted, the bank, dates and
        ' amount are locked, the line and delete buttons are hidden and the reverse panel replaces
        ' the post panel. Observations stay editable.
        If mClsTransfer.TrBnCapAscIdCap = 0 Then
            grpBanc.Enabled = True
            dtpTrBnCapDataCreació.Enabled = True
            dtpTrBnCapDataExecució.Enabled = True
            txtTrBnCapImport.Enabled = True
            btnEliminarEfecte.Visible = True
            btnModificarEfecte.Visible = True
            btnNouEfecte.Visible = True
            btnEliminarTransferencia.Visible = True
            panComptabilitzar.Visible = True
            panDescomptabilitzar.Visible = False
        Else
            grpBanc.Enabled = False
            dtpTrBnCapDataCreació.Enabled = False
            dtpTrBnCapDataExecució.Enabled = False
            txtTrBnCapImport.Enabled = False
            btnEliminarEfecte.Visible = False
            btnModificarEfecte.Visible = False
            btnNouEfecte.Visible = False
            btnEliminarTransferencia.Visible = False
            panComptabilitzar.Visible = False
            panDescomptabilitzar.Visible = True
        End If
    End Sub

    Private Sub zCarregarEfectesTransfer()
        Dim SQL As String
        Dim DT As DataTable
        Dim DA As OleDb.OleDbDataAdapter
        Dim i As Integer
        Try
            ' Each load opens its own connection with the read-only connection string and closes
            ' it once the table is filled.
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            DT = New DataTable
            DA = New OleDbDataAdapter
            ' The LEFT JOINs keep a line in the grid even when its due item or account has no
            ' match; those columns are simply empty. Lines are sorted by beneficiary name and then
            ' by id, so lines with equal names keep a stable order.
            SQL = "SELECT TransferBancDet.*, VencimPaga.*, Comptes.ComCodi, Comptes.ComDescripció " _
            & "FROM (TransferBancDet LEFT JOIN VencimPaga ON TransferBancDet.TrBnDetVenPagId = VencimPaga.VenPagId) LEFT JOIN Comptes ON VencimPaga.VenPagProveidor = Comptes.ComCodi " _
            & "Where TrBnDetTrBnCapId = " & mTrBnCapId & " " _
            & "Order by TrBnDetNom, TrBnDetId"
            DA = New OleDbDataAdapter(SQL, mConn)
            DT = New DataTable
            DA.Fill(DT)
            ' Other methods read grid cells by name, including TrBnDetId, VenPagId,
            ' VenPagProveidor, VenPagControl, TrBnDetImport, TrBnDetIBAN and ComDescripció. All of
            ' those columns come from this query.
            BS_Detall.DataSource = DT
            dgvDet.DataSource = Me.BS_Detall
            mConn.Close()

            ' ----------- configurem les columnes de dgvDet ----------------------------------
            i = 0
            ' Hides every column, then shows the listed ones in order, with i giving each its
            ' display index. TrBnDetVenPagId gets index 0, TrBnDetNom gets 1, and so on up to
            ' ComDescripció at 9.
            For Each ctl In dgvDet.Columns
                ctl.Visible = False
            Next
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetVenPagId")
                .DisplayIndex = i : .Visible = True : .Width = 55 : .HeaderText = "Nº Ef."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetNom")
                .DisplayIndex = i : .Visible = True : .Width = 150 : .HeaderText = Trad(3020.111, "Nom  /  Raó Social", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetIBAN")
                .DisplayIndex = i : .Visible = True : .Width = 100 : .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetBIC")
                .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetImport")
                .DisplayIndex = i : .Visible = True : .Width = 75 : .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Adds group separators and two decimals, so 1234.5 shows as 1,234.50 with the
                ' separators of the current culture.
                .DefaultCellStyle.Format = "#,0.00"
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("TrBnDetConcepte")
                .DisplayIndex = i : .Visible = True : .Width = 250 : .HeaderText = Trad(2070.013, "Concepte", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("VenPagVenciment")
                .DisplayIndex = i : .Visible = True : .Width = 70 : .HeaderText = "Vencim."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("VenPagSituació")
                .DisplayIndex = i : .Visible = True : .Width = 25 : .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("VenPagProveidor")
                .DisplayIndex = i : .Visible = True : .Width = 60 : .HeaderText = Trad(43, "Proveïdor", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1
            '---------------------------------
            With dgvDet.Columns.Item("ComDescripció")
                ' The header is left blank because this column sits next to the supplier code and
                ' shows that account's description.
                .DisplayIndex = i : .Visible = True : .Width = 200 : .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            i = i + 1

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub zCarregarTransfer()
        Try
            ' A new object is created so that no value from the previous state survives. Carregar
            ' then fills it for mTrBnCapId.
            mClsTransfer = New clsGWTransferBancCap
            mClsTransfer.Carregar(LaActual, mTrBnCapId)

            With mClsTransfer
                txtTrBnCapId.Text = mTrBnCapId
                txtTrBnCapBanCodi.Text = .TrBnCapBanCodi
                txtTrBnCapObservacions.Text = .TrBnCapObservacions

                ' pbDataBuida marks an unset date, and such a date is shown as today. Because
                ' zActualitzarClsTransfer copies the pickers back, the next save stores today in
                ' its place.
                dtpTrBnCapDataCreació.Value = IIf(.TrBnCapDataCreació = pbDataBuida, Today, .TrBnCapDataCreació)
                dtpTrBnCapDataExecució.Value = IIf(.TrBnCapDataExecució = pbDataBuida, Today, .TrBnCapDataExecució)
                txtTrBnCapImport.Text = Format(.TrBnCapImport, "#,0.00")
                txtTrBnCapAscIdCap.Text = .TrBnCapAscIdCap

                ' Bank labels are filled the same way zMostrarDadesBanc fills them, but from the
                ' bank attached to the loaded transfer.
                lblBanNom.Text = .ClsBanc.BanNom
                lblxIBAN444210.Text = .ClsBanc.xIBAN_4_4_4_2_10
                lblBancCompte.Text = .ClsBanc.BanCompte
                Dim xCompte As New clsGwCompte
                xCompte.Carregar(LaActual, .ClsBanc.BanCompte)
                lblComDescripció.Text = xCompte.ComDescripció

                lblQuants.Text = .xEfectesQuants
                lblTotal.Text = Format(.xEfectesSuma, "#,0.00")

                ' The amount box turns red when the header amount differs exactly from the sum of
                ' the lines. Unlike zComptabilitzar, this comparison does not round.
                txtTrBnCapImport.BackColor = IIf(.TrBnCapImport <> .xEfectesSuma, Color.Red, Me.BackColor)
            End With

            ' The grid is loaded before zBloquejarControls runs. The lock state depends on the
            ' TrBnCapAscIdCap just loaded.
            zCarregarEfectesTransfer()
            zBloquejarControls()

            With mClsTransfer
                ' On Yes, the header amount becomes the line sum, which is saved and reloaded. The
                ' reload runs this check again with the saved value. On No, the mismatch stays,
                ' and posting will refuse while the two differ after rounding.
                If .TrBnCapImport <> .xEfectesSuma Then
                    Dim Missatge As String = "L'import de la transferència no quadra amb la suma dels seus efectes. Voleu corregir-ho ?{ES}El importe de la transferencia no cuadra con la suma de sus efectos. Desea corregirlo ?"
                    If MsgBox(Trad(Missatge), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        .TrBnCapImport = .xEfectesSuma
                        .Desar(LaActual)
                        zCarregarTransfer()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnComptabilitzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComptabilitzar.Click
        zComptabilitzar()
    End Sub

    Private Sub btnDescomptabilitzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescomptabilitzar.Click
        zComptabilitzar(-1)
    End Sub

    Private Function zComptabilitzar(Optional ByVal xSigne As Integer = 1) As Boolean
        Dim xMsg As String = ""
        Dim xEmpresaCompte As New clsGwCompte
        Dim xSumaImportsEfectes As Double = 0
        Dim xCCC As String = ""

        ' The function result starts as False.
        zComptabilitzar = False

        Try
            mCancelar = False
            lblProcésEnCurs.Text = ""
            ' The header is saved before any check, and the run stops if that save fails.
            If Not zDesarTransfer() Then Exit Function

            ' Reversing needs an extra confirmation whose default button is No.
            If xSigne = -1 Then
                If MsgBox(
                Trad("Segur que voleu fer un nou assentament de descomptabilització de la transferència ? {ES}Seguro que desea hacer un nuevo asiento de descontabilización de la transferencia ?"),
                 vbDefaultButton2 + MsgBoxStyle.YesNo) <> vbYes Then Exit Function
            End If

            lblProcésEnCurs.Text = Trad("Comprovant la transferència.....{ES}Comprobando la transferencia.....")
            lblProcésEnCurs.Visible = True

            With mClsTransfer
                ' Each check below hides the progress label and exits before anything is written.
                ' The checks cover the execution date inside the fiscal year, the lock date, the
                ' amount against the line sum, the bank's ledger account and its cost centre.
                If Not LaActual.ÉsExercici(.TrBnCapDataExecució) Then
                    xMsg = "(" & .TrBnCapDataExecució & ")" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.") & fCR(1) & LaActual.DataInici & " - " & LaActual.DataFi
                    MsgBox(xMsg, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If

                If LaActual.DataBloqueig <> pbDataBuida Then
                    ' The comparison uses <=, so an execution date equal to the lock date is
                    ' rejected too.
                    If .TrBnCapDataExecució <= LaActual.DataBloqueig Then
                        xMsg = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " & LaActual.DataBloqueig & fCR(1) & Trad(3.002, "Procés cancelat.", False)
                        MsgBox(xMsg, MsgBoxStyle.Exclamation)
                        lblProcésEnCurs.Visible = False
                        Exit Function
                    End If
                End If

                ' Both values are rounded to two decimals before comparing. A header of 100.001
                ' against a line sum of 100.00 therefore passes, while 100.01 against 100.00 does
                ' not.
                If Not Math.Round(.TrBnCapImport, 2) = Math.Round(.xEfectesSuma, 2) Then
                    xMsg = Trad("La suma d'efectes no quadra amb l'import de la transferència{ES}La suma de efectos no cuadra con el importe de la transferencia")
                    MsgBox(xMsg, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If

                Call xEmpresaCompte.Carregar(LaActual, .ClsBanc.BanCompte)
                If Not xEmpresaCompte.ComÉsOperatiu Then
                    txtTrBnCapBanCodi.Focus()
                    xMsg = Trad("El compte del banc no és operatiu: {ES}La cuenta del banco no es operativa: ") & .ClsBanc.BanCompte
                    MsgBox(xMsg, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                Else
                    ' When the bank's ledger account requires a cost centre, zAplicarCentreCost
                    ' supplies the default one for the books. An empty result, meaning no default
                    ' exists, stops the run.
                    If xEmpresaCompte.ComCalCentreCost Then
                        xCCC = zAplicarCentreCost(.ClsBanc.BanCompte, LaActual)
                        If xCCC = "" Then
                            lblProcésEnCurs.Visible = False
                            Exit Function
                        End If
                    End If
                End If

            End With

            ' Every supplier account in the grid is checked before anything is written. The first
            ' account that is not operative stops the run.
            For Each fdgvr As DataGridViewRow In dgvDet.Rows
                lblProcésEnCurs.Text = Trad("Comprovant la transferència.....{ES}Comprobando la transferencia.....") & fdgvr.Cells("VenPagProveidor").Value
                lblProcésEnCurs.Refresh()
                Call xEmpresaCompte.Carregar(LaActual, fdgvr.Cells("VenPagProveidor").Value)
                If Not xEmpresaCompte.ComÉsOperatiu Then
                    xMsg = Trad("El compte de proveïdor no és operatiu: {ES}La cuenta de proveedor no es operativa: " & fdgvr.Cells("VenPagProveidor").Value)
                    MsgBox(xMsg, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If
            Next

            lblProcésEnCurs.Text = Trad("Comprovant la transferència.....{ES}Comprobando la transferencia.....")

            ' A journal must be chosen here, because the header created below takes its number and
            ' journal from LaActual.DiariActiuId.
            If Not EscollirDiariActiu(LaActual) Then
                lblProcésEnCurs.Visible = False : Exit Function
            End If

            Dim xAssenyCap As New clsGwAssentCap
            Dim xVencimPaga As New clsGwVencimPaga
            Dim xAssenyDet As New clsGwAssentDet

            lblProcésEnCurs.Text = Trad("Comptabilitzant.....{ES}Contabilizando.....")
            lblProcésEnCurs.Refresh()

            xSumaImportsEfectes = 0

            Dim n As Integer = 0

            With xAssenyCap
                ' The header is reset, given the next number in the active journal and dated on
                ' the execution date. If it cannot be created, the run stops before any line is
                ' written.
                .Buidar()
                .ClsComptabilitat = LaActual
                .BuscarNouAscNúmero(LaActual.DiariActiuId)
                .AscData = mClsTransfer.TrBnCapDataExecució
                .AscDiari = LaActual.DiariActiuId
                If Not .CrearNouAssentCap() Then
                    MsgBox(Trad(3.002, "Procés cancelat.", False), vbExclamation)
                    Exit Function
                End If
            End With

            Me.Cursor = Cursors.WaitCursor

            Dim xProveïdor As String
            Dim xImport As String

            For Each fdgvr As DataGridViewRow In dgvDet.Rows

                xProveïdor = fdgvr.Cells("VenPagProveidor").Value
                xImport = Format(fdgvr.Cells("TrBnDetImport").Value, "#,0.00")

                lblProcésEnCurs.Text = Trad("Comptabilitzant.....{ES}Contabilizando.....") & xProveïdor.PadRight(40) & xImport.PadLeft(15)
                lblProcésEnCurs.Refresh()

                ' One debit ("D") line is written per grid row against the supplier account,
                ' numbered from 1. On a reversal each amount is multiplied by -1, so 80.50 becomes
                ' -80.50 and the description starts with "CANCEL.".
                With xAssenyDet
                    .Buidar()
                    .AsdIdCap = xAssenyCap.AscIdCap
                    n += 1 : .AsdLínia = n
                    .AsdCompte = fdgvr.Cells("VenPagProveidor").Value
                    .AsdCentreCost = ""
                    .AsdDH = "D"
                    ' The description is cut to 35 characters and the control text to 60. The bank
                    ' line further down is not cut.
                    .AsdDescripció = Microsoft.VisualBasic.Left(IIf(xSigne = -1, "CANCEL.", "") & "Transfer. núm. " & mTrBnCapId & " " & mClsTransfer.ClsBanc.BanNom, 35)
                    .AsdControl = Microsoft.VisualBasic.Left(Trim(fdgvr.Cells("VenPagControl").Value), 60)
                    .AsdImport = Math.Round(fdgvr.Cells("TrBnDetImport").Value * xSigne, 2)
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0
                    .AsdTipus = "Q"
                    .clsAssentCap = xAssenyCap
                    ' The bank line's amount is the sum of the already rounded amounts of the
                    ' lines written, so the credit matches the debits exactly. On a reversal this
                    ' sum is negative too.
                    xSumaImportsEfectes += .AsdImport
                End With

                Dim ÉsOK As Boolean = xAssenyDet.CrearNouAssentDet()
                ' If a line cannot be created, the user can cancel, which ends the loop, or go on.
                ' Going on subtracts that line's amount from the running sum, so the bank line
                ' still balances the lines actually written.
                If Not ÉsOK Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        mCancelar = True
                        Exit For
                    End If
                    xSumaImportsEfectes -= xAssenyDet.AsdImport
                Else
                    ÉsOK = xAssenyDet.AcumularAssentament(1)
                    ' A line that was created but could not be accumulated keeps its amount in the
                    ' sum, since the line itself exists.
                    If Not ÉsOK Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                            Exit For
                        End If
                    Else
                        ' Only after both steps succeed is the due item marked: "PG" on posting,
                        ' empty on reversal, with the execution date as the status date either
                        ' way. Desar runs even when no due item was loaded.
                        With xVencimPaga
                            Call .Carregar(LaActual, fdgvr.Cells("TrBnDetVenPagId").Value)
                            If .VenPagId <> 0 Then
                                .VenPagSituació = IIf(xSigne = -1, "", "PG")
                                .VenPagDataSituació = mClsTransfer.TrBnCapDataExecució
                            End If
                        End With
                        xVencimPaga.Desar(LaActual)
                    End If
                End If

            Next

            If Not mCancelar Then
                With xAssenyDet
                    .Buidar()
                    n += 1 : .AsdIdCap = xAssenyCap.AscIdCap
                    .AsdLínia = n
                    .AsdCompte = mClsTransfer.ClsBanc.BanCompte
                    .AsdCentreCost = xCCC
                    .AsdControl = ""
                    .AsdDH = "H"
                    .AsdDescripció = IIf(xSigne = -1, "CANCEL.", "") & "Transfer. núm. " & mClsTransfer.TrBnCapId
                    .AsdImport = Math.Round(xSumaImportsEfectes, 2)
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0
                    .AsdTipus = ""
                    .clsAssentCap = xAssenyCap
                End With
                Dim ÉsOK As Boolean = xAssenyDet.CrearNouAssentDet()
                If Not ÉsOK Then
                    If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        mCancelar = True
                    End If
                Else
                    ÉsOK = xAssenyDet.AcumularAssentament(1)
                    If Not ÉsOK Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            mCancelar = True
                        End If
                    End If
                End If
            End If

            If Not mCancelar Then
                ' On completion, the transfer records the journal header id, or 0 after a reversal
                ' so the form unlocks. On cancel, nothing written so far is removed here, and the
                ' transfer keeps its earlier posting id.
                mClsTransfer.TrBnCapAscIdCap = IIf(xSigne = -1, 0, xAssenyCap.AscIdCap)
                mClsTransfer.Desar(LaActual)
                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
            End If
            If Not mCancelar Then
                MsgBox(Trad(201, "Procés finalitzat", False), vbOKOnly)
            End If

            lblProcésEnCurs.Text = ""
            lblProcésEnCurs.Visible = False

            ' Reloads so the lock state, the due-item statuses and the totals match the database.
            zCarregarTransfer()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
            Exit Function
        End Try

    End Function


    Private Function zAplicarCentreCost(ByVal xCompte As String, ByVal xComptabilitat As clsGwComptabilitat) As String
        Dim xCentreCost As String = ""
        Dim xMissatge As String = ""
        Try
            ' Appending "" turns a Nothing default into an empty string, so both cases take the
            ' no-default branch. "#" is replaced with the account code after Trad, so both
            ' language versions get it.
            If Not (xComptabilitat.CentreCostPredeterminat & "" = "") Then
                xMissatge = "Al compte # li cal un centre de cost." & fCR(1) _
                & "se li aplicarà el centre de cost {ES}La cuenta # precisa de un centro de coste." & fCR(1) _
                & "se le aplicará el centro de coste "
                xMissatge = Replace(Trad(xMissatge), "#", xCompte)
                MsgBox(xMissatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                xCentreCost = xComptabilitat.CentreCostPredeterminat
            Else
                xMissatge = "Al compte # li cal un centre de cost i aquesta comptabilitat " _
                & "no té cap centre de cost predeterminat.{ES}La cuenta # precisa de un centro de coste " _
                & "y esta contabilidad no cuenta con ningún centro de coste predeterminado."
                xMissatge = Replace(Trad(xMissatge), "#", xCompte)
                MsgBox(xMissatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                xCentreCost = ""
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Returns the default cost centre after telling the user it will be applied. An empty
        ' return makes zComptabilitzar stop.
        Return xCentreCost
    End Function


    Private Sub btnExportarSepa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportarSepa.Click
        ' An empty grid exits at once. Otherwise the header is saved first, so the file matches
        ' the saved transfer.
        If dgvDet.Rows.Count = 0 Then Exit Sub
        If Not zDesarTransfer() Then Exit Sub

        Try
            ' Si volem exportar una transferència des de l'apartat de Bancs no ha d'haver-hi cap efecte amb l'iban buit.
            Dim xFile As String
            Dim xFileNumber As Integer
            ' The domestic account is built from the entity, office, control-digit and account
            ' parts and checked by BancBo. Later it is prefixed with BanIbanPrefix to form the
            ' ordering IBAN in both formats.
            Dim xCCC As String = mClsTransfer.ClsBanc.BanCCEntitat & mClsTransfer.ClsBanc.BanCCOficina & mClsTransfer.ClsBanc.BanCCControl & mClsTransfer.ClsBanc.BanCCCompte
            Dim xMissatge As String

            If Not BancBo(xCCC) Then
                xMissatge = Trad("El codi de compte del banc on carregar les transferències és erroni{ES}El código de cuenta del banco donde cargar las transferencias es erróneo") _
                & fCR(1) & Trad(3.002, "Procés cancelat", False)
                MsgBox("Cod.C.C.: " & xCCC & fCR(2) & xMissatge, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            For Each fdgvr As DataGridViewRow In dgvDet.Rows
                ' At the first line with an empty IBAN, a warning is shown in Catalan for CA or AN
                ' and in Spanish otherwise. The grid moves to that cell, which makes it the
                ' current row, so btnModificarEfecte_Click opens the editor on that line. The
                ' export then stops and must be run again.
                If fdgvr.Cells("TrBnDetIBAN").Value & "" = "" Then
                    If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
                        xMissatge = "ATENCIÓ !!" & fCR(2) & "Hi ha codis IBAN de beneficiaris en blanc." _
                        & fCR(2) & "Podeu completar també la informació bancària dels beneficiaris a la seva fitxa de dades d'identificació fiscal :" & fCR(1) _
                        & "Menú principal / Arxius / Dades d'identificació fiscal"
                    Else
                        xMissatge = "ATENCIÓ !!" & fCR(2) & "Hay códigos IBAN de beneficiarios en blanco." _
                        & fCR(2) & "Puede completar también la información bancaria de los beneficiarios en su fitxa de datos de identificación fiscal :" & fCR(1) _
                        & "Menú principal / Archivos / Datos de identificación fiscal"
                    End If
                    dgvDet.CurrentCell = fdgvr.Cells("TrBnDetIBAN")
                    xMissatge = xMissatge & fCR(2) & Trad(3.002, "Procés cancelat", False)
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    btnModificarEfecte_Click(Nothing, Nothing)
                    Exit Sub
                End If
            Next

            ' The company NIF and fiscal name are required because both go into the headers of
            ' either file format.
            If LaActual.NIF & "" = "" Or LaActual.NomFiscal & "" = "" Then
                If pbIdiomaActual = "CA" Then
                    xMissatge = "Falta el NIF o el nom fiscal de l'empresa." & fCR(1) _
                    & "Podeu entrar-los des del GemWin:" & fCR(1) _
                    & "    Utilitats" & fCR(1) _
                    & "      Comptabilitat actual" & fCR(1) _
                    & "        Característiques de la comptabilitat actual"
                Else
                    xMissatge = "Falta el NIF o el nombre fiscal de la empresa." & fCR(1) _
                    & "Puede entrarlos des del GemWin:" & fCR(1) _
                    & "    Utilidades" & fCR(1) _
                    & "      Contabilidad actual" & fCR(1) _
                    & "        Características de la contabilidad actual"
                End If
                xMissatge = xMissatge & fCR(2) & Trad(3.002, "Procés cancelat", False)
                MsgBox(xMissatge, vbExclamation)
                Exit Sub
            End If

            ' The user confirms the line count, the total and the single execution date shared by
            ' every transfer before any file dialog opens.
            xMissatge = mClsTransfer.xEfectesQuants & Trad(" Transferències per un total de {ES} Transferencias por un total de ") & Format(mClsTransfer.xEfectesSuma, "#,0.00") & " €." _
            & fCR(1) & Trad("TOTES les transferències portaran data d'execució: {ES}TODAS las transferencias llevaran data de ejecución: ") & Format(mClsTransfer.TrBnCapDataExecució, "dd/MM/yyyy") _
            & fCR(2) & Trad("Voleu continuar?{ES}Desea continuar?")
            If MsgBox(xMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            If optSepa34_14TXT.Checked Then
                ' The last text file path is kept in the settings under N34-14TXTCamí. Cancelling
                ' the dialog exits without writing anything.
                xFile = GetSetting(Application.ProductName, "Settings", "N34-14TXTCamí", "C:\Sepa34-14.txt")
                With SaveFileDialog1
                    .FileName = xFile
                    .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
                    .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
                    .FilterIndex = 1
                    .RestoreDirectory = True
                    If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                    xFile = .FileName
                End With

                Dim xSEPA3414_01 As New clsSEPA3414_01
                Dim xSEPA3414_02 As New clsSEPA3414_02
                Dim xSEPA3414_03 As New clsSEPA3414_03
                Dim xSEPA3414_04 As New clsSEPA3414_04
                Dim xSEPA3414_99 As New clsSEPA3414_99

                xFileNumber = FreeFile()
                ' Output mode overwrites an existing file. The path is remembered only after the
                ' open succeeds.
                FileOpen(xFileNumber, xFile, OpenMode.Output)
                SaveSetting(Application.ProductName, "Settings", "N34-14TXTCamí", xFile)

                ' Records are written in this order: 01, then 02, then one 03 per line, then 04,
                ' then 99. With 3 lines, 04 gets 3 + 2 = 5, which counts 02, the three 03s and
                ' itself, and 99 gets 3 + 4 = 7, the number of lines in the file.
                With xSEPA3414_01
                    .CuentaDelOrdenante = mClsTransfer.ClsBanc.BanIbanPrefix & xCCC
                    .FechaDeCreación = mClsTransfer.TrBnCapDataCreació
                    .FechaDeEjecución = mClsTransfer.TrBnCapDataExecució
                    .IdentificadorDelOrdenante_NIF = LaActual.NIF
                    .IdentificadorDelOrdenante_Sufijo = mClsTransfer.ClsBanc.BanSufix
                    .NombreDelOrdenante = MajNoAccents(LaActual.NomFiscal)
                    .GenerarCadenaCompleta()
                    PrintLine(xFileNumber, .CadenaCompleta)
                End With
                With xSEPA3414_02
                    .IdentificadorDelOrdenante_NIF = LaActual.NIF
                    .IdentificadorDelOrdenante_Sufijo = mClsTransfer.ClsBanc.BanSufix
                    .GenerarCadenaCompleta()
                    PrintLine(xFileNumber, .CadenaCompleta)
                End With
                For Each fdgvr As DataGridViewRow In dgvDet.Rows
                    With xSEPA3414_03
                        .BicEntidadDelBeneficiario = fdgvr.Cells("TrBnDetBIC").Value & ""
                        .Concepto = fdgvr.Cells("TrBnDetConcepte").Value & ""
                        .CuentaDelBeneficiario = fdgvr.Cells("TrBnDetIBAN").Value & ""
                        ' NullToZero supplies the amount, while the text fields get "" appended so
                        ' a Nothing value becomes an empty string.
                        .Importe = NullToZero(fdgvr.Cells("TrBnDetImport").Value)
                        .NombreDelBeneficiario = fdgvr.Cells("TrBnDetNom").Value & ""
                        .TipoDeTransferencia = Space(4)
                        .GenerarCadenaCompleta()
                        PrintLine(xFileNumber, .CadenaCompleta)
                    End With
                Next
                With xSEPA3414_04
                    .NúmeroDeRegistrosIndividualesObligatorios = mClsTransfer.xEfectesQuants
                    .NúmeroDeRegistrosSEPA = mClsTransfer.xEfectesQuants + 2
                    .TotalDeImportes = mClsTransfer.xEfectesSuma
                    .GenerarCadenaCompleta()
                    PrintLine(xFileNumber, .CadenaCompleta)
                End With
                With xSEPA3414_99
                    .NúmeroDeRegistrosIndividualesObligatorios = mClsTransfer.xEfectesQuants
                    .NúmeroTotalDeRegistros = mClsTransfer.xEfectesQuants + 4
                    .TotalDeImportes = mClsTransfer.xEfectesSuma
                    .GenerarCadenaCompleta()
                    PrintLine(xFileNumber, .CadenaCompleta)
                End With

                FileClose(xFileNumber)
                Me.Cursor = Cursors.Default
                MsgBox("Procés finalitzat.", MsgBoxStyle.OkOnly)
            End If

            If optSepa34_14XML.Checked Then
                xFile = GetSetting(Application.ProductName, "Settings", "N34-14XMLCamí", "C:\Sepa34.xml")
                With SaveFileDialog1
                    .FileName = xFile
                    .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
                    .Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
                    .FilterIndex = 1
                    .RestoreDirectory = True
                    If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                    xFile = .FileName
                End With

                Dim xSepa34Xml_Doc As New clsSepa34Xml_Document
                Dim xSepa34Xml_CdtTrfTxInf As New clsSepa34Xml_CdtTrfTxInf
                Dim xSepa34Xml_PmtInf As New clsSepa34Xml_PmtInf

                Dim DtTmFitxer As Date = Now
                ' One timestamp serves the whole file. MsgId is its 14-digit form, the payment
                ' block id is MsgId followed by "-1", and each transaction's end-to-end id is
                ' MsgId, "-" and its due-item id.
                Dim MsgId As String = Format(DtTmFitxer, "yyyyMMddHHmmss")

                xFileNumber = FreeFile()
                FileOpen(xFileNumber, xFile, OpenMode.Output)
                SaveSetting(Application.ProductName, "Settings", "N34-14XMLCamí", xFile)

                Me.Cursor = Cursors.Default

                With xSepa34Xml_Doc
                    .GrpHdr_CreDtTm = Format(DtTmFitxer, "yyyy-MM-ddTHH:mm:ss")
                    .GrpHdr_CtrlSum = mClsTransfer.xEfectesSuma
                    .GrpHdr_InitPty_Id_OrgId_Othr_Id = LaActual.NIF & mClsTransfer.ClsBanc.BanSufix
                    .GrpHdr_InitPty_Nm = MajNoAccents(LaActual.NomFiscal)
                    .GrpHdr_MsgId = MsgId
                    .GrpHdr_NbOfTxs = mClsTransfer.xEfectesQuants
                    ' The XML is written in pieces that must nest. The document opening comes
                    ' first, then the payment opening, one complete block per line, the payment
                    ' closing and finally the document closing.
                    PrintLine(xFileNumber, .BlocInici)
                End With

                With xSepa34Xml_PmtInf
                    .BtchBookg = True
                    .Dbtr_Nm = MajNoAccents(LaActual.NomFiscal)
                    .DbtrAcct_Id_IBAN = mClsTransfer.ClsBanc.BanIbanPrefix & xCCC
                    .DbtrAgt_FinInstnId_BIC = mClsTransfer.ClsBanc.BanBIC & ""
                    .CtrlSum = mClsTransfer.xEfectesSuma
                    .NbOfTxs = mClsTransfer.xEfectesQuants
                    .PmtInfId = MsgId & "-1"
                    .PmtMtd = "TRF"
                    .PmtTpInf_CtgyPurp_Cd = ""
                    ' Takes the date from the picker. After zDesarTransfer this equals the saved
                    ' TrBnCapDataExecució.
                    .ReqdExctnDt = dtpTrBnCapDataExecució.Value
                    PrintLine(xFileNumber, .BlocInici)
                End With

                For Each fdgvr As DataGridViewRow In dgvDet.Rows
                    With xSepa34Xml_CdtTrfTxInf
                        .Amt_InstdAmt = fdgvr.Cells("TrBnDetImport").Value
                        .Cdtr_Nm = fdgvr.Cells("TrBnDetNom").Value & ""
                        ' The creditor country is fixed to ES for every line.
                        .Cdtr_PstlAdr_Ctry = "ES"
                        .CdtrAcct_Id_IBAN = fdgvr.Cells("TrBnDetIBAN").Value & ""
                        .CdtrAgt_FinInstnId_BIC = fdgvr.Cells("TrBnDetBIC").Value & ""
                        .PmtId_EndToEndId = MsgId & "-" & fdgvr.Cells("TrBnDetVenPagId").Value
                        .PmtId_InstrId = .PmtId_EndToEndId
                        .PmtTpInf_CtgyPurp_Cd = ""
                        .RmtInf_Ustrd = fdgvr.Cells("TrBnDetConcepte").Value & ""
                        PrintLine(xFileNumber, .BlocComplet)
                    End With
                Next

                PrintLine(xFileNumber, xSepa34Xml_PmtInf.BlocFinal)

                PrintLine(xFileNumber, xSepa34Xml_Doc.BlocFinal)

                FileClose(xFileNumber)
                Me.Cursor = Cursors.Default
                MsgBox("Procés finalitzat.", MsgBoxStyle.OkOnly)
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Function zDesarTransfer()
        ' Returns whatever Desar returns, or False when copying or saving throws, after a message.
        ' Callers use the result in If tests, so False stops their action.
        zDesarTransfer = False
        Try
            zActualitzarClsTransfer()
            zDesarTransfer = mClsTransfer.Desar(LaActual)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Function

    Private Sub zMostrarDadesBanc()
        Dim xBanc As New clsGwBanc
        Dim xCompte As New clsGwCompte
        ' Loads the bank for the typed code. Only a found bank, one with a non-empty BanCodi,
        ' rewrites the box with its stored code. The labels and the account description are
        ' refreshed from the loaded object either way.
        xBanc.Carregar(LaActual, txtTrBnCapBanCodi.Text)
        With xBanc
            If .BanCodi <> "" Then
                txtTrBnCapBanCodi.Text = .BanCodi
            End If
            lblBanNom.Text = .BanNom
            lblxIBAN444210.Text = .xIBAN_4_4_4_2_10
            lblBancCompte.Text = .BanCompte
            xCompte.Carregar(LaActual, .BanCompte)
            lblComDescripció.Text = xCompte.ComDescripció
        End With
    End Sub

End Class
