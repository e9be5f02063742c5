' Copies the balance-model account assignments (BOComptes rows) for one chart of accounts and one
' model type, abbreviated or normal, into the current accounting. The source is either the
' official model tables or another accounting file. Accepting runs in two phases kept in mFase.
' Phase 0 reads the source rows into mOrigTable, records in a temporary table every account code
' the current accounting cannot place, and shows those codes in the grid. Phase 1 deletes the
' current rows of that model and chart, then recreates them from mOrigTable, skipping the recorded
' codes. If no code is recorded, phase 0 runs phase 1 at once; otherwise a second click on Accept
' does.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports vb = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.IO

Public Class frmBalOficialImportació

    ''' <summary>
    ''' While True, comboPGC_SelectedIndexChanged does nothing, so setting comboPGC.Text during
    ''' Me_Load does not run the option switch a second time.
    ''' </summary>
    Dim mPrimeraVegada As Boolean
    ''' <summary>
    ''' 0 = read the source and detect incompatible accounts; 1 = delete and recreate. It goes back
    ''' to 0 only when preparing phase 1 fails, so each form instance imports at most once.
    ''' </summary>
    Dim mFase As Byte
    ''' <summary>
    ''' Holds the SELECT text built in phase 0.
    ''' </summary>
    Dim mSql As String
    ''' <summary>
    ''' mOrigTable is filled in phase 0 and read again in phase 1, so it must keep its rows between
    ''' the two clicks. mOrigConn is opened only when the source is another accounting file.
    ''' </summary>
    Dim mOrigConn As New OleDbConnection, mOrigTable As New DataTable, mOrigAdapt As New OleDbDataAdapter
    ''' <summary>
    ''' Connection to the current accounting, opened in phase 1 for the delete and for the inserts.
    ''' </summary>
    Dim mConn As New OleDbConnection

    Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


        Try
            mPrimeraVegada = True
            mFase = 0

            ' Position and size are read back per form name, the counterpart of FormSettingsDesar
            ' in Me_FormClosing.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 800, 800, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text)

            'canviar l'idioma del forms
            For Each x In Me.Controls
                If x.tag <> "" Then x.text = Trad(x.tag, x.text)
                If LCase(vb.Left(x.name, 3)) = "grp" Then
                    For Each y In x.Controls
                        If y.tag <> "" Then y.text = Trad(y.tag, y.text)
                    Next
                End If
            Next

            ' Lists the available chart models and preselects the chart of the current accounting.
            comboPGC.Items.Clear()
            For Each x In pbPlaGenCompModels
                comboPGC.Items.Add(x)
            Next
            comboPGC.Text = LaActual.PGC

            ' 2008PYME allows only the abbreviated model and 2013FUND only the normal one, so the
            ' allowed option is forced on. Any value not listed leaves both options as they are.
            Select Case comboPGC.Text
                Case "1990", "2008"
                    optNormal.Enabled = True
                    optAbreujat.Enabled = True
                Case "2008PYME"
                    optNormal.Enabled = False
                    optAbreujat.Enabled = True
                    optAbreujat.Checked = True
                Case "2013FUND"
                    optNormal.Enabled = True
                    optAbreujat.Enabled = False
                    optNormal.Checked = True
            End Select

            mPrimeraVegada = False

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            ' Saves the geometry before the connections are closed, so a failure while closing
            ' does not lose it.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

            ' Each connection is closed and disposed only if it is still open; one already closed
            ' is left as it is.
            If mConn.State = ConnectionState.Open Then
                mConn.Close()
                mConn.Dispose()
            End If

            If mOrigConn.State = ConnectionState.Open Then
                mOrigConn.Close()
                mOrigConn.Dispose()
            End If


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Browsing starts from the current accounting's path when the box is empty. zExplorar returns
    ''' "" on cancel, which also empties the box.
    ''' </summary>
    Private Sub btnExplorar_Click(sender As Object, e As System.EventArgs) Handles btnExplorar.Click

        If txtOrigen.Text = "" Then
            txtOrigen.Text = zExplorar(LaActual.Camí)
        Else
            txtOrigen.Text = zExplorar(txtOrigen.Text)
        End If

    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        Dim mRowsAfectats As Long = 0

        Try

            ' The file must exist only when the source is another accounting; the official-model
            ' source needs no file.
            If optComptabilitat.Checked Then
                If Not File.Exists(txtOrigen.Text) Then
                    MsgBox(Trad(1038.422, "Escolliu la comptabilitat d'on importar les dades"))
                    Exit Sub
                End If
            End If

            ' The temporary database is needed by both phases, so it is created before the phase
            ' is chosen.
            If Not LaTemporal.CreaDbTemporal() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            'netejar el datagrid
            DGV1.DataSource = Nothing

            Select Case mFase
                Case 0 'Anem a detectar els comptes del model oficial incompatibles amb el pla de comptes actual

                    ' With neither model option checked, nothing is read and the form stays in
                    ' phase 0.
                    If Not optAbreujat.Checked And Not optNormal.Checked Then
                        Exit Sub
                    End If

                    ' The official source joins Comptes on both chart and code and picks the
                    ' description column by language. The other-accounting query joins on the code
                    ' alone. The first letter of BOComBO selects the model: 'A' abbreviated, 'N'
                    ' normal.
                    If optOrigenModelOficial.Checked Then
                        mSql = "SELECT BOComptes.*, Comptes.*, " & IIf(pbIdiomaActual = "CA", "ComDescripcióCA", "ComDescripcióES") & " As ComDescripció " _
                            & "FROM BOComptes LEFT JOIN Comptes ON (BOComptes.BOComPGC = Comptes.ComPGC) AND (BOComptes.BOComCom = Comptes.ComCodi) " _
                            & "Where BOComPGC = ?"
                        If optAbreujat.Checked Then mSql += " And Left(BOComBO,1)='A'"
                        If optNormal.Checked Then mSql += " And Left(BOComBO,1)='N'"

                        mOrigAdapt = New OleDbDataAdapter(mSql, GwMissatges.Conexió)
                        mOrigAdapt.SelectCommand.Parameters.AddWithValue("?", comboPGC.Text)
                        mOrigAdapt.Fill(mOrigTable)

                    Else

                        mSql = "SELECT BOComptes.*, Comptes.*, ComDescripció FROM BOComptes LEFT JOIN Comptes ON BOComptes.BOComCom = Comptes.ComCodi Where BOComPGC = ?"
                        If optAbreujat.Checked Then mSql += " And Left(BOComBO,1)='A'"
                        If optNormal.Checked Then mSql += " And Left(BOComBO,1)='N'"

                        ' If the file cannot be loaded, mOrigTable stays empty and the check below
                        ' reports that there is nothing to import.
                        If LaAnexa.Carregar(txtOrigen.Text, False, False, True, "") Then
                            mOrigConn.ConnectionString = LaAnexa.CadenaConnexióReadOnly
                            mOrigConn.Open()
                            mOrigAdapt = New OleDbDataAdapter(mSql, mOrigConn)
                            mOrigAdapt.SelectCommand.Parameters.AddWithValue("?", comboPGC.Text)
                            mOrigAdapt.Fill(mOrigTable)
                        End If
                    End If

                    ' Here mFase is still 0, so the user can change the selections and try again.
                    ' Close on a connection that was never opened does nothing.
                    If mOrigTable.Rows.Count = 0 Then
                        MsgBox(Trad(1038.416, "No hi ha cap registre per importar"), MsgBoxStyle.Exclamation)
                        mOrigConn.Close()
                        Exit Sub
                    End If

                    'desactivar la capçalera per a evitar canvis durant el procés
                    grpOrigen.Enabled = False
                    grpModel.Enabled = False
                    comboPGC.Enabled = False

                    'anem a la fase 2
                    mFase = 1

                    'incialitzar la dataconcurrency per a la fase 2
                    'i DONES que estàs reparant errors de dataconcurrency
                    'hem d'esborrar prèviament la taula de la base de dades
                    If Not LaTemporal.BalOficial_Buidar_io_Obrir(True) Then
                        Me.Cursor = Cursors.Default
                        zTornarFase0()
                        Exit Sub
                    End If


                    ' zAnalitzarIncompatibles resets mFase to 0 when it fails, which is why mFase
                    ' is checked again before going on.
                    zAnalitzarIncompatibles()
                    If mFase <> 1 Then Exit Sub

                    If LaTemporal.BalOficialNoCompatTable.Rows.Count > 0 Then

                        ' Grows a small window so the list of incompatible codes is readable; the
                        ' user then reviews it and clicks Accept again to run phase 1.
                        If Me.Height < 400 Then Me.Height = 600

                        With DGV1
                            .ReadOnly = True
                            .AllowUserToAddRows = False
                            .AllowUserToDeleteRows = False
                            .DataSource = LaTemporal.BalOficialNoCompatTable
                            .RowHeadersWidth = 25
                            .EnableHeadersVisualStyles = False
                            .ColumnHeadersVisible = True
                            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
                        End With

                        'mostrar 1r el codi oficial a l'esquerra i després el comte equivalent
                        With DGV1.Columns("BONCModCompte")
                            .Width = 100
                            .HeaderText = Trad("Model oficial{ES}Modelo oficial", , False) & fCR(1) & Trad(22, "Codi", True)
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End With
                        With DGV1.Columns("BONCModDescripció")
                            .Width = 250
                            .HeaderText = Trad("Model oficial{ES}Modelo oficial", , False) & fCR(1) & Trad(10, "Descripció", True)
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End With
                        With DGV1.Columns("BONCActCompte")
                            .Width = 85
                            .HeaderText = Trad("Compt.Actual{ES}Cont.Actual", , False) & fCR(1) & Trad(22, "Codi", True)
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Visible = False
                        End With
                        With DGV1.Columns("BONCActDescripció")
                            .Width = 200
                            .HeaderText = Trad("Compt.Actual{ES}Cont.Actual", , False) & fCR(1) & Trad(10, "Descripció", True)
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Visible = False
                        End With
                    Else
                        'anem a la fase 2
                        btnAcceptar_Click(sender, e)
                    End If

                Case 1
                    'seleccionar el cursor d'hourglass
                    Me.Cursor = Cursors.WaitCursor

                    'esborrem tots els registres amb el prefix de # seleccionaos
                    'l'ordre SQL
                    mConn = New OleDbConnection(LaActual.CadenaConnexió)
                    mConn.Open()
                    ' Replace with count 1 swaps only the first "#", the model letter. For
                    ' example, with Normal checked the filter becomes Left(BOComBO,1)='N' And
                    ' BOComPGC = ?, so rows of the other model and other charts are kept.
                    Dim xConsultaDelete As String = "Delete From BOComptes Where Left(BOComBO,1)='#' And BOComPGC = ?"
                    If optAbreujat.Checked Then xConsultaDelete = Replace(xConsultaDelete, "#", "A", 1, , CompareMethod.Binary)
                    If optNormal.Checked Then xConsultaDelete = Replace(xConsultaDelete, "#", "N", 1, , CompareMethod.Binary)
                    Dim cmd = New OleDbCommand(xConsultaDelete, mConn)
                    cmd.Parameters.AddWithValue("?", comboPGC.Text)
                    mRowsAfectats = cmd.ExecuteNonQuery()

                    'anem a conectar amb la comptabilitat treballada que farà d'origen de les dades
                    'en termes de comptes que no són al mmodel oficial
                    lblProcésEnCurs.Text = ""
                    lblProcésEnCurs.Visible = True
                    ' One object is reused for every row; its four fields are overwritten before
                    ' each CrearNouRegistre.
                    Dim xCompteBO As New clsGwBOCompte
                    Dim xNoCompatRow As DataRow
                    For Each XrowData As DataRow In mOrigTable.Rows
                        ' The loop runs on the UI thread, so Refresh is needed for the label to
                        ' show the code being processed.
                        lblProcésEnCurs.Text = XrowData("BOComCom") & ""
                        lblProcésEnCurs.Refresh()

                        ' Find searches the single-column primary key of the incompatible table by
                        ' account code. Only codes absent from it are recreated, so incompatible
                        ' codes are dropped after their old rows were deleted.
                        xNoCompatRow = LaTemporal.BalOficialNoCompatTable.Rows.Find(XrowData("BOComCom") & "")
                        If IsNothing(xNoCompatRow) Then
                            'el crear
                            With xCompteBO
                                .BOComPGC = XrowData("BOComPGC") & ""
                                .BOComBO = XrowData("BOComBO") & ""
                                .BOComCom = XrowData("BOComCom") & ""
                                .BOComSigne = XrowData("BOComSigne") & ""
                                .CrearNouRegistre(LaActual, mConn)
                            End With
                        End If
                    Next

                    ' After the inserts the target connection is released and the form closes,
                    ' which ends the form's single import.
                    Me.Cursor = Cursors.Default
                    mConn.Close()
                    mConn.Dispose()

                    'acabar el procés
                    MsgBox(Trad(201, "Procés finalitzat"))
                    Me.Close()

            End Select

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click

        ' Closes only after the user confirms; nothing is rolled back, because changes are written
        ' only in phase 1, which closes the form itself.
        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Me.Close()

    End Sub

    Private Sub comboPGC_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comboPGC.SelectedIndexChanged

        Try

            If Not mPrimeraVegada Then
                Select Case comboPGC.Text
                    Case "1990", "2008"
                        optNormal.Enabled = True
                        optAbreujat.Enabled = True
                    Case "2008PYME"
                        optNormal.Enabled = False
                        optAbreujat.Enabled = True
                        optAbreujat.Checked = True
                    Case "2013FUND"
                        optNormal.Enabled = True
                        optAbreujat.Enabled = False
                        optNormal.Checked = True
                End Select
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub optComptabilitat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optComptabilitat.CheckedChanged

        ' The browse button is shown only when the source is another accounting file.
        btnExplorar.Visible = optComptabilitat.Checked

    End Sub

    ''' <summary>
    ''' Returns the chosen .mdb path, or "" when the dialog is cancelled or fails. The initial
    ''' folder is the current accounting's location only when no path is given; otherwise the given
    ''' file name decides where the dialog opens.
    ''' </summary>
    Private Function zExplorar(xCamí As String) As String
        Dim xNomFitxer As String = ""

        Try

            With OpenFileDialog1
                .FileName = xCamí
                .DefaultExt = "mdb"
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                .FilterIndex = 1
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then xNomFitxer = .FileName
            End With

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xNomFitxer

    End Function

    ''' <summary>
    ''' Fills the temporary incompatible table with each distinct source account code for which
    ''' QuinNivellÉs returns -1. Each code is stored with its description cut to 40 characters and
    ''' with empty current-account fields.
    ''' </summary>
    Private Sub zAnalitzarIncompatibles()

        Dim mCom As String

        Try

            'inicialitzar la DataConcurrency
            If Not LaTemporal.BalOficialNoCompat_Buidar_io_Obrir(True) Then
                zTornarFase0()
                Me.Close()
                Exit Sub
            End If

            'localitzar els comptes incompatibles
            For Each xRow As DataRow In mOrigTable.Rows

                mCom = xRow("BOComCom") & ""

                If LaActual.QuinNivellÉs(mCom) = -1 Then

                    'miram si ja està incorporat
                    LaTemporal.BalOficialNoCompatRow = LaTemporal.BalOficialNoCompatTable.Rows.Find(mCom)
                    If IsNothing(LaTemporal.BalOficialNoCompatRow) Then
                        LaTemporal.BalOficialNoCompatRow = LaTemporal.BalOficialNoCompatTable.NewRow
                        With LaTemporal.BalOficialNoCompatRow
                            .Item("BONCModCompte") = mCom
                            .Item("BONCModDescripció") = vb.Left(xRow("ComDescripció") & "", 40)
                            .Item("BONCActCompte") = ""
                            .Item("BONCActDescripció") = ""
                        End With
                        LaTemporal.BalOficialNoCompatTable.Rows.Add(LaTemporal.BalOficialNoCompatRow)

                        'actualitzar al Temporal
                        LaTemporal.BalOficialNoCompatAdapter.Update(LaTemporal.BalOficialNoCompatTable)

                    End If
                End If
            Next


        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' Returning to phase 0 here makes the caller stop, because mFase is no longer 1.
            zTornarFase0()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form back to its state before phase 0. Clearing mOrigTable stops the next Fill from
    ''' adding the same rows again, and the header controls become editable again.
    ''' </summary>
    Private Sub zTornarFase0()
        mFase = 0
        mOrigTable.Clear()
        If mOrigConn.State = ConnectionState.Open Then mOrigConn.Close()
        grpOrigen.Enabled = True
        grpModel.Enabled = True
        comboPGC.Enabled = True
    End Sub
    
End Class
