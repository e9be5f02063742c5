Public Class frmCCCarteraTria
    ''' <summary>
    ''' Set to True in Load and cleared by the first Activated that finds mFormLoaded already true,
    ''' so activation loads the grid once and not on every later refocus of the form.
    ''' </summary>
    Private mPrimeraActivació As Boolean         '-  comprovaré que la primera vegada que es produeix l'event Activated, 
    ''' <summary>
    ''' Stays False until Load has filled the combos and checked optOrdreVenciment; every filter
    ''' handler tests it, so those setup changes do not each start a query. If Load fails before its
    ''' last step, the flag stays False and the handlers never reload the grid.
    ''' </summary>
    Private mFormLoaded As Boolean          '-  Que el formulari no s'ha carregat
    ''' <summary>
    ''' Set at the start of FormClosing and tested by both LostFocus handlers, so a text box losing
    ''' focus while the form closes does not run zCarregarDGV against a connection that is being
    ''' closed.
    ''' </summary>
    Private mFormClosing As Boolean         '-  Indica si s'està tancant el formulari
    '
    Private mGridAdapt As System.Data.OleDb.OleDbDataAdapter           '-  Adaptador del datagrid
    ''' <summary>
    ''' Replaced on every zCarregarDGV call and bound to the grid through BS_DGV; its DefaultView
    ''' holds the same sort keys as the SQL ORDER BY, so the bound view keeps the chosen order.
    ''' </summary>
    Private mGridTable As System.Data.DataTable                        '-  DataTable del grid
    ''' <summary>
    ''' Disposed and replaced on each grid load and left open between loads, because the totals
    ''' query reuses it right after the grid fill; FormClosing closes it when the form goes away.
    ''' </summary>
    Private mConn As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' CarId of the current row, captured before a modal dialog opens and used afterwards to find
    ''' the same effect again in the reloaded grid; 0 means no row, and then no search is made.
    ''' </summary>
    Private mCarId As Long      '-  Identificador de l'efecte seleccionat
    ''' <summary>
    ''' FacId of the current row, passed to frmCCFacturaFitxa by xEditar; it is 0 when there is no
    ''' current row or the cell holds DBNull.
    ''' </summary>
    Private mFacId As Long      '-  Identificador de la factura de l'efecte seleccionat
    '
    Public mpbCarIdNouEfecte As Long       '-  Identiticador de l'efecte creat (per a triar-lo al final)
    '
    Public mUnSolExercici As Boolean = False    '-  Obligar a que totes les dates de venciment pertanyin al mateix exercici

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '
        '-  si és el primer cop que s'executa aquest event, carrego el datagrid.
        '
        If mPrimeraActivació And mFormLoaded Then
            ' The flag is cleared before zCarregarDGV runs, so an activation that comes after an
            ' error box from the load does not start the load again.
            mPrimeraActivació = False
            zCarregarDGV()
        End If
    End Sub

    ''' <summary>
    ''' Unticks the main menu entry that marks this form as open, saves the form's position and size
    ''' under its name, and closes the connection only when it is in the Open state. Any error is
    ''' reported in a message box; e.Cancel is never set, so the form closes anyway.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            mFormClosing = True
            pbfrmMenúGeneral.mnuCCFacturesIEfectesACobrar.Checked = False
            '
            'Save the settings of the Form
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
            '
            If (mConn.State = ConnectionState.Open) Then
                mConn.Close()
                mConn.Dispose()
            End If
            '
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the flags and remembered ids, restores the geometry, translates the caption, menus
    ''' and controls through their Tag values, copies menu texts into toolbar tooltips, fills the
    ''' filter combos and sets the default order. mFormLoaded is set last, so none of those changes
    ''' triggers a grid load; the first load comes from Activated.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mPrimeraActivació = True
            mFormLoaded = False
            mFormClosing = False
            mCarId = 0
            mFacId = 0
            '
            '-  En funció del valor de la variable global 'gEinaConfiguraIdiomaTraduccio'
            ' (modDeclaracions.vb), recorro tots els objectes del formulari, canviant el
            '  camp 'Text' per aquell que contingui la propietat 'Tag'.
            '-  Utilizaré les dades de la columna Tag.
            '

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            ' Each FormSetting function is keyed by the form name. Top and Left get half the main
            ' menu form's height or width as their last argument; Width and Height get the current
            ' size, the designer minimum and a bound from the logo form's size.
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmlogo.Width)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmlogo.Height - Me.Top)
            '
            Me.Text = Trad(Me.Tag, Me.Text, True)
            '
            Dim mnuPare As ToolStripMenuItem
            ' Menu translation walks three levels: top items, their drop-down items, and the
            ' drop-down items of any non-separator child. Items with no Tag keep their designer
            ' text, and a fourth level of menus is not translated.
            For Each mnuPare In Me.MenuStrip1.Items
                If Not IsNothing(mnuPare.Tag) Then mnuPare.Text = Trad(mnuPare.Tag, mnuPare.Text, True)
                '
                If mnuPare.HasDropDownItems Then
                    '- el menú te fills:
                    '       - busquem en cadascun d'ells:
                    '           - si és un separador, no fem res
                    '           - si no es un separador i té més submenus, els recorrem
                    '           - en cas contrari, li apliquem la traducció de totes
                    For Each P In mnuPare.DropDownItems

                        ' P is untyped, so Tag, Text, Name and HasDropDownItems are resolved at
                        ' run time. The 18-character name test keeps HasDropDownItems from being
                        ' called on separators, which have no such member, so a separator renamed
                        ' in the designer would not be recognised as one.
                        If Not IsNothing(P.Tag) Then
                            P.Text = Trad(P.Tag, P.Text, True)
                        End If
                        '
                        If Microsoft.VisualBasic.Left(P.Name, 18) <> "ToolStripSeparator" Then
                            '
                            If P.HasDropDownItems Then
                                '- el menú te fills:
                                For Each Pi As ToolStripMenuItem In P.DropDownItems
                                    If Not IsNothing(Pi.Tag) Then Pi.Text = Trad(Pi.Tag, Pi.Text, True)
                                Next

                            End If
                        End If
                    Next
                End If
            Next
            '
            '-  Control dels altres formularis
            '
            Dim c, cc
            ' Only top-level controls with a non-empty Tag are translated, plus the direct
            ' children of containers whose name starts with "grp" in any letter case. Children of
            ' other containers, and deeper nesting inside a grp container, keep their designer
            ' text. c and cc are Object, so every member access here is late bound.
            For Each c In Me.Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                If LCase(Microsoft.VisualBasic.Left(c.name, 3)) = "grp" Then
                    '- també traduiré el text que hi ha en els 'tag'
                    For Each cc In c.Controls
                        If cc.tag <> "" Then cc.text = Trad(cc.tag, cc.text, False)
                    Next
                End If

            Next
            '
            '-  Control del textTooltips
            '
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            ' The tooltips are copied from the menu items after the menu loop has translated them,
            ' so the toolbar buttons show the same language as the menu.
            tsbtnEliminar.ToolTipText = mnuEditarEliminar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text
            '
            zOmplirCombosFiltres()
            ' Checking the option raises CheckedChanged, but mFormLoaded is still False, so no
            ' query runs here. An empty txtClient means no client filter, and chk436 stays hidden
            ' until an account is chosen through zTriaCompte.
            optOrdreVenciment.Checked = True
            txtClient.Text = ""
            chk436.Visible = False
            lblCompteDescripció.Text = ""
            '
            mFormLoaded = True

        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region " CLAUERS i sus controls "

    ''' <summary>
    ''' Every combo and order option handler reloads the grid at once, but only after Load has
    ''' finished, because each one tests mFormLoaded.
    ''' </summary>
    Private Sub comboAgent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAgent.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub comboForPag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboForPag.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub comboGerent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboGerent.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub comboGrup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboGrup.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub comboSèrie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboSèrie.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub comboSituació_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboSituació.SelectedIndexChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised both for the option being unchecked and for the one being checked,
    ''' so switching the order calls zCarregarDGV once for each of them.
    ''' </summary>
    Private Sub optOrdreNúmFac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrdreNúmFac.CheckedChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub optOrdreVenciment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrdreVenciment.CheckedChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub optOrdreClient_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrdreClient.CheckedChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub optOrdreImport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrdreImport.CheckedChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    Private Sub optOrdreDataFact_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrdreDataFact.CheckedChanged
        If mFormLoaded Then zCarregarDGV()
    End Sub

    ''' <summary>
    ''' Runs for each cell as it is painted and colours by column name; DBNull cells are left alone.
    ''' Example: a CarVenciment of yesterday with an empty CarSituació paints light coral, while the
    ''' same date with any situation code keeps the default colour.
    ''' </summary>
    Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting
        '
        '-  accions a realitzar segons la columna
        '
        If Not IsDBNull(e.Value) Then
            Select Case dgv1.Columns(e.ColumnIndex).Name
                Case "CarVenciment"
                    ' Appending "" turns a DBNull situation into "", so null and empty situations
                    ' both count as pending for the overdue highlight.
                    If e.Value < Today() And dgv1.Rows(e.RowIndex).Cells("CarSituació").Value & "" = "" Then e.CellStyle.BackColor = Color.LightCoral
                Case "FacSerie", "FacNúmero"
                    ' Series and invoice number turn yellow when FacAsdIdDet is 0; the move to
                    ' another accounting keeps that 0 on copied invoices, so the highlight carries
                    ' over to the destination.
                    If dgv1.Rows(e.RowIndex).Cells("FacAsdIdDet").Value = 0 Then e.CellStyle.BackColor = Color.Yellow
                Case "CarImport"
                    If e.Value < 0 Then e.CellStyle.ForeColor = Color.Red
                Case "CarImportDivisa"
                    If e.Value < 0 Then e.CellStyle.ForeColor = Color.Red
                    ' A zero foreign-currency amount is drawn in the background colour, so it
                    ' reads as blank although the cell still holds 0.
                    If e.Value = 0 Then e.CellStyle.ForeColor = e.CellStyle.BackColor
            End Select
        End If
    End Sub

    Private Sub mnuSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSortir.Click
        Me.Close()
    End Sub

    Private Sub btnSortir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' zOmplirCombosFiltres clears and resets every filter combo, and the combo handlers already
    ''' reload the grid while that happens because mFormLoaded is true. The explicit call afterwards
    ''' makes sure the grid matches the final filter state.
    ''' </summary>
    Private Sub mnuRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefrescar.Click
        zOmplirCombosFiltres()
        zCarregarDGV()
    End Sub

    Private Sub btnTriaCompte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaCompte.Click
        ' Opens the account chooser through zTriaCompte, the same path as pressing F1 in
        ' txtClient.
        zTriaCompte()
    End Sub

    ''' <summary>
    ''' Key value 112 is F1; it opens the same account chooser as btnTriaCompte.
    ''' </summary>
    Private Sub txtClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClient.KeyDown
        '   F1-> !evt de la 'pantalla E'
        If e.KeyValue = 112 Then zTriaCompte()
    End Sub

    Private Sub txtClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClient.KeyPress
        Tabula(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Trims the text and shows the account description, or the label's default translated text
    ''' when the box is empty, then reloads the grid every time the box loses focus, even when the
    ''' text has not changed.
    ''' </summary>
    Private Sub txtClient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClient.LostFocus
        If mFormClosing Then Exit Sub
        '
        With txtClient
            .Text = Trim(.Text)
            If .Text = "" Then
                lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "", True)
            Else
                Dim cptCompte As New clsGwCompte
                ' The account is looked up in the current accounting by the trimmed code; the
                ' label shows whatever ComDescripció the lookup leaves, for instance a partial
                ' code that matches no account.
                cptCompte.Carregar(LaActual, .Text, Nothing)
                lblCompteDescripció.Text = cptCompte.ComDescripció
            End If
        End With
        '
        zCarregarDGV()
    End Sub

    ''' <summary>
    ''' The chooser starts from the typed text, otherwise from the current row's FacClient,
    ''' otherwise from "430". A non-empty result becomes the client filter with its description and
    ''' shows chk436; an empty result clears the filter and hides chk436. The grid is reloaded in
    ''' both cases.
    ''' </summary>
    Private Sub zTriaCompte()
        Dim Original As String
        If txtClient.Text = "" Then
            If IsNothing(dgv1.CurrentRow) Then
                Original = "430"
            Else
                Original = dgv1.CurrentRow.Cells("FacClient").Value
            End If
            '
        Else
            Original = txtClient.Text
        End If
        '
        Original = TriaCompte(Original)
        If Original <> "" Then
            txtClient.Text = Original
            lblCompteDescripció.Text = pbTriatCompteDescripció
            ' The caption swaps the first three characters of the chosen account for 436. Example:
            ' "430000123" gives "+ 436000123", the same second code that zCarregarDGV adds to the
            ' filter when the box is checked.
            chk436.Text = "+ 436" & Mid(Original, 4)
            chk436.Visible = True
        Else
            txtClient.Text = ""
            lblCompteDescripció.Text = Trad(lblCompteDescripció.Tag, "", True)
            chk436.Visible = False
        End If
        zCarregarDGV()
    End Sub

    Private Sub txtObservacionsFiltre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacionsFiltre.KeyPress
        Tabula(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Like txtClient, the observations filter is trimmed and the grid reloaded on every loss of
    ''' focus; no lookup is needed because the text is used as a contains pattern.
    ''' </summary>
    Private Sub txtObservacionsFiltre_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObservacionsFiltre.LostFocus
        If mFormClosing Then Exit Sub
        '
        With txtObservacionsFiltre
            .Text = Trim(.Text)
        End With
        '
        zCarregarDGV()
    End Sub

#End Region

#Region " LLISTATS "

    ''' <summary>
    ''' Loads ccCartera.rpt from the program folder, gives every report table the current
    ''' accounting's path and password, sets the report's sort fields to match the chosen order,
    ''' passes the filter parameters and header texts, adds the series and observations filters to
    ''' the selection formula, and shows the viewer without blocking this form. The cursor goes back
    ''' to default on both the success and the error path.
    ''' </summary>
    Private Sub mnuLlistats1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLlistats1.Click
        '
        '-  Llistattes filtrades
        '
        Dim frmLB As frmCrViewer
        Dim myLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim myLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables
        Dim rCbrFacSerie, rCbrFacNúmero, rCbrCarFacturaEfecte, rCbrCarVenciment, rCbrFacClient, rCbrCarImport, rCbrDataFact As CrystalDecisions.CrystalReports.Engine.FieldDefinition
        Dim sOrdre As String
        '
        Try
            Me.Cursor = Cursors.WaitCursor
            '----------------------------------
            '-  instancio la pantalla de llistat
            '----------------------------------
            frmLB = New frmCrViewer
            '----------------------------------
            '   recullo l'aspecte del report
            '----------------------------------
            frmLB.mCryRpt.Load(Application.StartupPath & "\ccCartera.rpt")
            '----------------------------------
            '   paso els paràmetres de connexió
            '----------------------------------
            With myConnectionInfo
                ' Each Crystal table keeps its own logon info, so the same database path and
                ' password are applied to every table in the loop below.
                .DatabaseName = LaActual.Camí.ToString
                .Password = LaActual.PasswordMDB
            End With
            '
            myTables = frmLB.mCryRpt.Database.Tables
            For Each myTable In myTables
                myLogOnInfo = myTable.LogOnInfo
                myLogOnInfo.ConnectionInfo = myConnectionInfo
                myTable.ApplyLogOnInfo(myLogOnInfo)
            Next
            '
            '-  component del filtre
            '
            sOrdre = ""
            ' Field definitions are looked up by table and field name in the report, so ccCartera
            ' and ccFactures and these field names must exist in ccCartera.rpt; otherwise the
            ' lookup raises an error that the Catch reports.
            rCbrCarFacturaEfecte = frmLB.mCryRpt.Database.Tables("ccCartera").Fields("CarFacturaEfecte")
            rCbrFacSerie = frmLB.mCryRpt.Database.Tables("ccFactures").Fields("FacSerie")
            rCbrFacNúmero = frmLB.mCryRpt.Database.Tables("ccFactures").Fields("FacNúmero")
            rCbrCarFacturaEfecte = frmLB.mCryRpt.Database.Tables("ccCartera").Fields("CarFacturaEfecte")
            rCbrCarVenciment = frmLB.mCryRpt.Database.Tables("ccCartera").Fields("CarVenciment")
            rCbrFacClient = frmLB.mCryRpt.Database.Tables("ccFactures").Fields("FacClient")
            rCbrCarImport = frmLB.mCryRpt.Database.Tables("ccCartera").Fields("CarImport")
            rCbrDataFact = frmLB.mCryRpt.Database.Tables("ccFactures").Fields("FacData")
            ' The sort slots are overwritten by index, so the report must already define at least
            ' four sort fields (three for the invoice-number order). The keys match the ORDER BY
            ' that zCarregarDGV builds, so the printout lists rows in the same order as the grid.
            With frmLB.mCryRpt.DataDefinition
                If optOrdreNúmFac.Checked Then
                    sOrdre = "NúmFac"
                    .SortFields(0).Field = rCbrFacSerie
                    .SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(1).Field = rCbrFacNúmero
                    .SortFields(1).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(2).Field = rCbrCarFacturaEfecte
                    .SortFields(2).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                End If
                If optOrdreVenciment.Checked Then
                    sOrdre = "Venciment"
                    .SortFields(0).Field = rCbrCarVenciment
                    .SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(1).Field = rCbrFacSerie
                    .SortFields(1).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(2).Field = rCbrFacNúmero
                    .SortFields(2).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(3).Field = rCbrCarFacturaEfecte
                    .SortFields(3).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                End If
                If optOrdreClient.Checked Then
                    sOrdre = "Client"
                    .SortFields(0).Field = rCbrFacClient
                    .SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(1).Field = rCbrFacSerie
                    .SortFields(1).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(2).Field = rCbrFacNúmero
                    .SortFields(2).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(3).Field = rCbrCarFacturaEfecte
                    .SortFields(3).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                End If
                If optOrdreImport.Checked Then
                    sOrdre = "Import"
                    .SortFields(0).Field = rCbrCarImport
                    .SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(1).Field = rCbrFacSerie
                    .SortFields(1).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(2).Field = rCbrFacNúmero
                    .SortFields(2).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(3).Field = rCbrCarFacturaEfecte
                    .SortFields(3).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                End If
                If optOrdreDataFact.Checked Then
                    sOrdre = "Import"
                    .SortFields(0).Field = rCbrDataFact
                    .SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(1).Field = rCbrFacSerie
                    .SortFields(1).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(2).Field = rCbrFacNúmero
                    .SortFields(2).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    .SortFields(3).Field = rCbrCarFacturaEfecte
                    .SortFields(3).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                End If
            End With
            '
            '-  passo els parametres
            '
            PasParamCR(frmLB.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frmLB.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(frmLB.mCryRpt, "pSituació", IIf(comboSituació.Text = comboSituació.Items(0), "#TOTS#", Microsoft.VisualBasic.Left(comboSituació.Text, 1)))
            PasParamCR(frmLB.mCryRpt, "pFormaPaga", IIf(comboForPag.Text = comboForPag.Items(0), "#TOTS#", Trim(Microsoft.VisualBasic.Left(comboForPag.Text, 2))))
            ' An empty client box sends "#TOTS#"; otherwise the trimmed account text is sent as it
            ' stands, without the 436 variant, which travels separately in p436.
            PasParamCR(frmLB.mCryRpt, "pClient", IIf(txtClient.Text = "", "#TOTS#", Trim(txtClient.Text)))
            PasParamCR(frmLB.mCryRpt, "pGrup", IIf(comboGrup.Text = comboGrup.Items(0), "#TOTS#", Trim(Microsoft.VisualBasic.Left(comboGrup.Text, 9))))
            PasParamCR(frmLB.mCryRpt, "pGerent", IIf(comboGerent.Text = comboGerent.Items(0), "#TOTS#", Trim(Microsoft.VisualBasic.Left(comboGerent.Text, 9))))
            PasParamCR(frmLB.mCryRpt, "pAgent", IIf(comboAgent.Text = comboAgent.Items(0), "#TOTS#", Trim(Microsoft.VisualBasic.Left(comboAgent.Text, 9))))
            ' The report has no parameter for the series or observations filters, so they are added to
            ' its own selection formula, as the grid applies them (series equal, observations containing).
            Dim sFormula As String = frmLB.mCryRpt.DataDefinition.RecordSelectionFormula
            ' Any formula already in the report is wrapped in parentheses before And, so its own
            ' Or terms keep their meaning, and double quotes in the series are doubled to stay
            ' inside the literal. Example: formula {x}=1 with series B gives ({x}=1) And
            ' {ccFactures.FacSerie} = "B".
            If comboSèrie.Text <> comboSèrie.Items(0) Then sFormula = IIf(sFormula = "", "", "(" & sFormula & ") And ") & "{ccFactures.FacSerie} = """ & Replace(Trim(comboSèrie.Text), """", """""") & """"
            ' The observations text is wrapped in * wildcards, so it matches anywhere in the
            ' field, as the % pattern does in the grid query.
            If Trim(txtObservacionsFiltre.Text) <> "" Then sFormula = IIf(sFormula = "", "", "(" & sFormula & ") And ") & "{ccCartera.CarObservacions} like ""*" & Replace(Trim(txtObservacionsFiltre.Text), """", """""") & "*"""
            CanviarFormulaSeleccio(frmLB.mCryRpt, sFormula)
            '
            PasParamCR(frmLB.mCryRpt, "pDescrSituació", comboSituació.Text)
            PasParamCR(frmLB.mCryRpt, "pDescrFormaPaga", comboForPag.Text)
            ' The pDescr parameters only carry display text for the report header. The filtering
            ' uses the parameters and the selection formula above.
            PasParamCR(frmLB.mCryRpt, "pDescrClient", txtClient.Text & " " & lblCompteDescripció.Text)
            PasParamCR(frmLB.mCryRpt, "pDescrGrup", comboGrup.Text)
            PasParamCR(frmLB.mCryRpt, "pDescrAgent", comboAgent.Text)
            PasParamCR(frmLB.mCryRpt, "pDescrGerent", comboGerent.Text)
            PasParamCR(frmLB.mCryRpt, "pDescrObservacions", txtObservacionsFiltre.Text)
            '
            PasParamCR(frmLB.mCryRpt, "p436", IIf(chk436.Checked, True, False))
            '
            '-  Pas del Report al CrystalReportViewer
            '
            With frmLB.CrystalReportViewer1
                ' The tool panel is hidden and the report is bound and refreshed before the viewer
                ' is shown, so it opens with the report already rendered.
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frmLB.mCryRpt
                .Refresh()
            End With
            '
            '-  Títol del form i visualització
            '
            frmLB.Text &= ":  " & Me.Text
            ' Show is not modal, so several listings can stay open while this form is still used.
            frmLB.Show()
            Me.Cursor = Cursors.Default
            '
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuLlistats2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLlistats2.Click
        ' The main menu's check mark serves as the open flag for the effects-by-client listing:
        ' when set, the existing form is focused; otherwise the mark is set and the form is shown
        ' modally.
        If pbfrmMenúGeneral.mnuLlistatsCCLlistatEfectesClient.Checked Then
            frmCCLlistatEfectesClient.Focus()
        Else
            pbfrmMenúGeneral.mnuLlistatsCCLlistatEfectesClient.Checked = True
            frmCCLlistatEfectesClient.ShowDialog()
        End If
    End Sub

    Private Sub mnuLlistats3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLlistats3.Click
        ' The remaining listings are opened modally, so this form waits until each is closed; none
        ' of them reloads the grid afterwards.
        frmCCPrevisióGeneralCobraments.ShowDialog()
    End Sub

    Private Sub mnuLlistats4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLlistats4.Click
        frmCCQuadreCartera.ShowDialog()
    End Sub

    Private Sub mnuLlistats5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLlistats5.Click
        frmCCTempsCobrament.ShowDialog()
    End Sub

#End Region

#Region " EDITAR "

    Private Sub mnuEditarModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarModificar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Double-click opens the editor only while btnSortir is visible; when it is hidden,
    ''' double-clicking a row does nothing.
    ''' </summary>
    Private Sub dgv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv1.DoubleClick
        If btnSortir.Visible Then xEditar()
    End Sub

    Private Sub tsbtnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub

    ''' <summary>
    ''' Remembers the current row's CarId and FacId, opens the invoice form modally on that FacId (0
    ''' when there is no row), reloads the grid and moves back to the effect with the remembered
    ''' CarId. If that effect was deleted or no longer passes the filters, no row matches and the
    ''' grid keeps the current row the reload chose.
    ''' </summary>
    Private Sub xEditar()
        Try
            '
            If IsNothing(dgv1.CurrentRow) Then
                mCarId = 0
                mFacId = 0
            Else
                ' A DBNull id is stored as 0, which skips the search after the dialog.
                mCarId = IIf(IsDBNull(dgv1.CurrentRow.Cells("CarId").Value), 0, dgv1.CurrentRow.Cells("CarId").Value)
                mFacId = IIf(IsDBNull(dgv1.CurrentRow.Cells("FacId").Value), 0, dgv1.CurrentRow.Cells("FacId").Value)
            End If
            '
            Dim frmLB As New frmCCFacturaFitxa
            With frmLB
                .mFacId = mFacId
                .ShowDialog()
            End With
            '
            zCarregarDGV()
            '
            If mCarId <> 0 Then
                Dim num As Integer = 0

                For Each DR As DataGridViewRow In dgv1.Rows
                    If DR.Cells("CarId").Value = mCarId Then
                        num = DR.Index
                        ' CurrentCell must be a visible cell, so the FacNúmero column is used
                        ' because zCarregarDGV always makes it visible.
                        dgv1.CurrentCell = dgv1(dgv1.Columns("FacNúmero").Index, num)
                        Exit For
                    End If
                Next

            End If
            '
        Catch ex As Exception
            MsgBox("frmCCCarteraTria.xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub mnuEditarNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub

    Private Sub tsbtnNou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnNou.Click
        xNou()
    End Sub

    ''' <summary>
    ''' mpbCarIdNouEfecte is public and reset to 0 before frmCCFacturaAlta opens; a non-zero value
    ''' afterwards means an effect id was stored there, and only then is the grid reloaded and the
    ''' editor opened on that effect. If the new effect does not pass the current filters, no row
    ''' matches and the editor is not opened.
    ''' </summary>
    Private Sub xNou()
        '
        mpbCarIdNouEfecte = 0   '-  inicialitzo la variable que es canviarà de valor
        '-  en el partit de voler editar el novia efecte introduït..
        Dim frmLB As New frmCCFacturaAlta
        frmLB.ShowDialog()
        frmLB.Dispose()
        '
        If mpbCarIdNouEfecte <> 0 Then
            zCarregarDGV()
            '-  busco el registre a la terceta DGV
            Dim num As Integer = 0

            For Each DR As DataGridViewRow In dgv1.Rows
                If DR.Cells("CarId").Value = mpbCarIdNouEfecte Then
                    num = DR.Index
                    dgv1.CurrentCell = dgv1(dgv1.Columns("FacNúmero").Index, num)
                    ' xEditar reloads the grid, which replaces the rows being enumerated, so the
                    ' loop leaves right after the call.
                    xEditar()
                    Exit For
                End If
            Next

        End If
        '
    End Sub

    Private Sub mnuEditarEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEditarEliminar.Click
        xEliminar()
    End Sub

    Private Sub tsbtnEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnEliminar.Click
        xEliminar()
    End Sub

    ''' <summary>
    ''' Falls back to the current row when nothing is selected, lists the chosen effects, asks twice
    ''' with No as the default, then deletes each effect and its invoice when that invoice has no
    ''' effects left, reloading the grid once at the end.
    ''' </summary>
    Private Sub xEliminar()
        '
        Dim dg As New DataGridViewRow
        Dim sMsg As String = ""
        Dim iComptador As Long = 0
        Dim cptEfecte As New clsGwCCEfecte
        Dim lngCarId As Long = 0
        Dim cptFactura As New clsGwCCFactura
        Dim lngFacId As Long = 0
        '
        Try
            ' With an empty grid there is no current row, nothing gets selected, and the message
            ' counts 0 effects.
            If dgv1.SelectedRows.Count = 0 Then If Not IsNothing(dgv1.CurrentRow) Then dgv1.CurrentRow.Selected = True
            '
            '-  - Preparo els missatges i comprovacions
            '-  - Elimino l'efecte i posteriorment la factura si s'esborra amb l'últim efecte
            '
            For Each dg In dgv1.SelectedRows
                iComptador += 1
                ' Only the first 13 rows are listed; rows 14 to 99 each add one dot. Example: 20
                ' selected rows give 13 lines and 7 dots, and 150 give 13 lines and 86 dots, while
                ' the count in the warning is still 150.
                If iComptador > 13 Then
                    If iComptador < 100 Then sMsg &= "."
                Else
                    ' Series is padded to 18 characters, the invoice number is right-aligned in 9
                    ' and the amount in 11, so the list lines up in columns; null or non-date
                    ' cells are left out of their line.
                    sMsg &= Microsoft.VisualBasic.Left(dg.Cells("FacSerie").Value & Space(15), 18)
                    If Not IsDBNull(dg.Cells("FacNúmero").Value) Then sMsg &= Microsoft.VisualBasic.Right(Space(9) & dg.Cells("FacNúmero").Value, 9) & "  "
                    If IsDate(dg.Cells("FacData").Value) Then sMsg &= Format(dg.Cells("FacData").Value, "dd/MM/yyyy") & "  "
                    sMsg += dg.Cells("FacClient").Value & "  "
                    If IsDate(dg.Cells("CarVenciment").Value) Then sMsg &= Format(dg.Cells("CarVenciment").Value, "dd/MM/yyyy") & "  "
                    If Not IsDBNull(dg.Cells("CarImport").Value) Then sMsg &= Microsoft.VisualBasic.Right(Space(11) & Format(dg.Cells("CarImport").Value, "standard"), 11)
                    sMsg &= fCR(1)
                End If
            Next
            '
            sMsg &= fCR(1)
            ' The text holds both language versions separated by {ES}, and # is replaced by the
            ' number of selected rows after translation.
            sMsg &= Replace(Trad("ATENCIÓ!! S'eliminaran # efectes de cartera.{ES}ATENCIÓN!! Se eliminarán # efectos de cartera.", "", False), "#", iComptador)
            If MsgBox(sMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            '
            sMsg = "ATENCIÓ! Aquesta eliminació, no realitzarà cap actualització" & fCR(1) _
                & "als assentaments de la vostra comptabilitat, que en tot cas " & fCR(1) _
                & "haureu de revisar manualment" & fCR(2) _
                & "Segur que voleu eliminar aquests efectes ?{ES}" _
                & "ATENCIÓN! Esta eliminación, no realizará ninguna actualitzación" & fCR(1) _
                & "en los asientos de su contabilidad, que en todo caso deberá" & fCR(1) _
                & "revisarse manualmente." & fCR(2) _
                & "Seguro que desea eliminar estos efectos ? "
            ' Second confirmation: the deletion does not touch accounting entries. DefaultButton2
            ' makes No the default on both prompts.
            If MsgBox(Trad(sMsg, "", False), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            '
            '-  - Elimino l'efecte i posteriorment la factura si s'esborra amb l'últim efecte
            '
            For Each dg In dgv1.SelectedRows
                ' Both ids are read from the grid row before anything is deleted; DBNull becomes 0
                ' and skips that step.
                lngFacId = IIf(IsDBNull(dg.Cells("FacId").Value), 0, dg.Cells("FacId").Value)
                lngCarId = IIf(IsDBNull(dg.Cells("CarId").Value), 0, dg.Cells("CarId").Value)
                '
                If lngCarId <> 0 Then
                    '
                    cptEfecte.Carregar(LaActual, lngCarId)
                    cptEfecte.Eliminar(LaActual, True, True)
                    '
                End If
                '
                '-  si no tenia cap efecte, elimino el registre de factura
                '
                If lngFacId <> 0 Then
                    ' The invoice is loaded after its effect is gone, so xEfectesQuants counts
                    ' what remains. Example: two selected effects of one invoice; on the first
                    ' pass one effect remains and the invoice is kept, on the second none remain
                    ' and it is deleted.
                    cptFactura.Carregar(LaActual, lngFacId)
                    If cptFactura.xEfectesQuants = 0 Then cptFactura.Eliminar(LaActual, False)
                End If
            Next
            ' The grid is reloaded once after all deletions; if one raises an error, the Catch
            ' skips the reload and rows already deleted stay visible until the next load.
            zCarregarDGV()
            '
        Catch ex As Exception
            MsgBox(Me.Name & " mnuEditarEliminar" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region " ZONA DE RUTINES PRIVADES "

    ''' <summary>
    ''' Builds the WHERE text with ? placeholders and a parameter list from the filters, adds the
    ''' ORDER BY for the chosen option, fills a new DataTable on a new connection, binds it, lays
    ''' out the columns, selects the first row when none is current, and computes the amount total
    ''' with the same filter and parameters.
    ''' </summary>
    Private Sub zCarregarDGV()
        '
        Dim Sql As String = ""
        Dim strOrdre As String = ""
        ' The filter starts as the text True so every condition can simply be appended with " And
        ' "; assigning the Boolean True later gives the same text.
        Dim strFiltre As String = "True"
        Dim strClient As String = ""
        Dim lngXec As Long = 0
        Dim lstParams As New List(Of Object)
        '
        Dim myCol As DataGridViewColumn
        '
        Try
            dgv1.Visible = False
            '------------------
            '-  selecció GRID
            '------------------
            '
            strFiltre = True
            strClient = txtClient.Text
            If comboSituació.Text <> comboSituació.Items(0) Then
                ' Appending '' turns a Null column into an empty string in the Access query, so
                ' rows with no value compare as '' instead of dropping out through Null. OLE DB
                ' parameters are positional, so each lstParams.Add must come in the same order as
                ' its ? in strFiltre.
                strFiltre &= " And (ccCartera.CarSituació)&'' =?"
                lstParams.Add(Trim(Microsoft.VisualBasic.Left(comboSituació.Text, 1)))
            End If
            If comboForPag.Text <> comboForPag.Items(0) Then
                strFiltre &= " And (ccCartera.CarFormaPaga)&'' =?"
                lstParams.Add(Trim(Microsoft.VisualBasic.Left(comboForPag.Text, 2)))
            End If
            ' The client filter is a prefix match on the length of the trimmed text. Example:
            ' "4300" compares Left(FacClient,4) with "4300"; with chk436 checked it also compares
            ' with "4360", that is "436" plus the text from its fourth character.
            If strClient <> "" Then
                If chk436.Checked Then
                    ' The prefix length is written into the SQL as a number, and both branches use
                    ' the same length because replacing the first three characters keeps the
                    ' length of any code of three or more characters.
                    strFiltre &= " And ((Left(FacClient," & Len(Trim(strClient)) & "))&'' =?  " & _
                                 "Or  (Left(FacClient," & Len(Trim(strClient)) & "))&'' =? )"
                    lstParams.Add(Trim(strClient))
                    lstParams.Add("436" & Mid(Trim(strClient), 4))
                Else
                    strFiltre &= " And (Left(FacClient," & Len(Trim(strClient)) & "))&'' =?"
                    lstParams.Add(Trim(strClient))
                End If
            End If
            ' Series, group and manager compare with the whole trimmed combo text, while the agent
            ' compares with its first nine characters trimmed.
            If comboSèrie.Text <> comboSèrie.Items(0) Then
                strFiltre &= " And FacSerie &'' =?"
                lstParams.Add(Trim(comboSèrie.Text))
            End If
            If comboGrup.Text <> comboGrup.Items(0) Then
                strFiltre &= " And FacGrup &'' =?"
                lstParams.Add(Trim(comboGrup.Text))
            End If
            If comboAgent.Text <> comboAgent.Items(0) Then
                strFiltre &= " And FacAgent & '' = ?"
                lstParams.Add(Trim(Microsoft.VisualBasic.Left(comboAgent.Text, 9)))
            End If
            If Trim(txtObservacionsFiltre.Text) <> "" Then
                ' The observations text is wrapped in % wildcards, so it matches anywhere in the
                ' field.
                strFiltre &= " And CarObservacions & '' like ?"
                lstParams.Add("%" & Trim(txtObservacionsFiltre.Text) & "%")
            End If
            If comboGerent.Text <> comboGerent.Items(0) Then
                strFiltre &= " And FacGerent &'' =?"
                lstParams.Add(Trim(comboGerent.Text))
            End If
            '
            If optOrdreNúmFac.Checked Then strOrdre = "FacSerie, FacNúmero, CarFacturaEfecte"
            ' Each order ends with series, number and effect line, so rows that tie on the chosen
            ' key stay in invoice order.
            If optOrdreVenciment.Checked Then strOrdre = "CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreClient.Checked Then strOrdre = "FacClient, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreImport.Checked Then strOrdre = "CarImport, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreDataFact.Checked Then strOrdre = "FacData, FacSerie, FacNúmero, CarFacturaEfecte"
            '------------------
            '-  selecció GRID
            '------------------
            Sql = "SELECT ccCartera.*, ccFactures.*, Comptes.ComDescripció FROM " & _
                " (ccFactures LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi)" & _
                " LEFT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura"

            ' The LEFT JOIN from ccFactures keeps invoices that have no effects, with Null in
            ' every ccCartera column, and accounts missing from Comptes, with a Null description.
            Sql &= " Where " & strFiltre & " Order by " & strOrdre
            ' The previous connection is disposed before a new one is opened, so each load holds
            ' one connection; the adapter and table are replaced too.
            If Not IsNothing(mConn) Then mConn.Dispose()
            mConn = New System.Data.OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()
            ''- ajudaré al DataGridview amb aquest Adaptor i un DataTable:
            mGridAdapt = New System.Data.OleDb.OleDbDataAdapter(Sql, mConn)
            For Each oParam As Object In lstParams
                ' The "?" name is ignored by the OLE DB provider; values bind purely by position.
                mGridAdapt.SelectCommand.Parameters.AddWithValue("?", oParam)
            Next
            mGridTable = New DataTable()
            '- i puc carregar les dades al DataTable, des de l'adaptador
            '  prèviament ordenades pel camp que m'interessi:
            mGridAdapt.Fill(mGridTable)
            '--------------------
            '-  ordenació Taula Origen de dades
            '--------------------
            '
            If optOrdreNúmFac.Checked Then mGridTable.DefaultView.Sort = "FacSerie, FacNúmero, CarFacturaEfecte"
            ' The DataTable view is sorted by the same keys as the SQL, so the BindingSource, and
            ' the grid bound to it, keep that order; the names must match the columns returned by
            ' the SELECT.
            If optOrdreVenciment.Checked Then mGridTable.DefaultView.Sort = "CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreClient.Checked Then mGridTable.DefaultView.Sort = "FacClient, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreImport.Checked Then mGridTable.DefaultView.Sort = "CarImport, FacSerie, FacNúmero, CarFacturaEfecte"
            If optOrdreDataFact.Checked Then mGridTable.DefaultView.Sort = "FacData, FacSerie, FacNúmero, CarFacturaEfecte"
            '------------------------
            '-  CONFIGURACIÓ DGV
            '------------------------
            '
            '- ara enllaçaré el DataSource del DataGridView amb el DataTable
            '  mitjançant el DataBindingSource (BS_DadesGenerals)
            BS_DGV.DataSource = mGridTable
            ' Clearing the BindingSource filter makes sure no earlier filter hides rows of the new
            ' table.
            BS_DGV.Filter = ""
            '-  enllaçar el BindingsSource amb el Binding Navigator
            With BN_DGV
                ' The navigator's add and delete buttons are hidden because changes go through the
                ' dialogs and the Editar menu.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            '
            dgv1.ReadOnly = True
            ' Binding creates a column for every field of ccCartera, ccFactures and the
            ' description; all are hidden first, then the chosen ones are shown with fixed
            ' positions. Each is looked up by name, so a missing column raises an error that the
            ' Catch reports.
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            For Each myCol In dgv1.Columns
                myCol.Visible = False
            Next
            '
            '
            '-  FacSerie
            '
            With dgv1.Columns("FacSerie")
                .DisplayIndex = 0
                .Visible = True
                .Width = 55
                .HeaderText = "Sèrie"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  FacNúmero
            '
            With dgv1.Columns("FacNúmero")
                .DisplayIndex = 1
                .Visible = True
                .Width = 62
                .HeaderText = "Fact.Nº"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            '-  CarFacturaEfecte
            '
            With dgv1.Columns("CarFacturaEfecte")
                .DisplayIndex = 2
                .Visible = True
                .Width = 30
                .HeaderText = "lín"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            '
            '-  FacData
            '
            With dgv1.Columns("FacData")
                .DisplayIndex = 3
                .Visible = True
                .Width = 70
                ' Headers that go through Trad take a numeric text id with a default; the others
                ' are fixed abbreviations.
                .HeaderText = Trad(8, "Data", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  FacClient
            '
            With dgv1.Columns("FacClient")
                .DisplayIndex = 4
                .Visible = True
                .Width = 68
                .HeaderText = Trad(42, "Client", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  concepte automàtic
            '
            With dgv1.Columns("ComDescripció")
                .DisplayIndex = 5
                .Visible = True
                .Width = 250
                ' The description column has an empty header and sits next to the client code.
                .HeaderText = ""
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  CarVenciment 
            '
            With dgv1.Columns("CarVenciment")
                .DisplayIndex = 6
                .Visible = True
                .Width = 70
                .HeaderText = Trad(80, "Venciment", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  CarSituació  
            '
            With dgv1.Columns("CarSituació")
                .DisplayIndex = 7
                .Visible = True
                .Width = 25
                .HeaderText = "Sit"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '
            '-  CarFormaPaga 
            '
            With dgv1.Columns("CarFormaPaga")
                .DisplayIndex = 8
                .Visible = True
                .Width = 25
                .HeaderText = "FP"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            '
            '-  CarImport 
            '
            With dgv1.Columns("CarImport")
                .DisplayIndex = 9
                .Visible = True
                .Width = 75
                .HeaderText = Trad(11, "Import", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With
            '
            '-  CarImportDivisa 
            '
            With dgv1.Columns("CarImportDivisa")
                .DisplayIndex = 10
                .Width = 78
                .HeaderText = Trad(16, "Import Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                ' The currency amount and currency code columns are shown only when the current
                ' accounting has the currency option on.
                .Visible = LaActual.OpcióDivisa
            End With
            '
            '-  FacDivisa  
            '
            With dgv1.Columns("FacDivisa")
                .DisplayIndex = 11
                .Width = 35
                .HeaderText = Trad(15, "Div.", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Visible = LaActual.OpcióDivisa
            End With
            '
            '-  CarObservacions  
            '
            With dgv1.Columns("CarObservacions")
                .DisplayIndex = 12
                .Visible = True
                .Width = 150
                .HeaderText = Trad(82, "Observacions", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  CarIbanPrefix  
            '
            With dgv1.Columns("CarIbanPrefix")
                .DisplayIndex = 13
                .Visible = True
                .Width = 38
                .HeaderText = "IBAN"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  CarCCBanc  
            '
            With dgv1.Columns("CarCCBanc")
                .DisplayIndex = 14
                .Visible = True
                .Width = 130
                .HeaderText = Trad(81, "Banc", True)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  CarBic  
            '
            With dgv1.Columns("CarBic")
                .DisplayIndex = 15
                .Visible = True
                .Width = 92
                .HeaderText = "BIC"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            '
            '-  segueixo l'altre part de l'ajust del DGV
            '
            dgv1.Visible = True
            '
            '-  si hi ha columna i no hi ha current, current en el primer registre
            '-  número de factura
            '
            If dgv1.Rows.Count > 0 Then
                ' When rows exist but none is current, the first row's FacNúmero cell becomes
                ' current, so the remember-and-restore handlers have a row to start from.
                If IsNothing(dgv1.CurrentRow) Then dgv1.CurrentCell = dgv1(dgv1.Columns("FacNúmero").Index, 0)
            End If

            '--------------------
            '-  Imports parcials
            '--------------------
            '
            Sql = "SELECT Sum(ccCartera.CarImport) AS xTotalImport From ccFactures INNER JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura  Where " & _
                  strFiltre
            ' The total reuses strFiltre and the same parameter values in the same order, but
            ' joins ccCartera with INNER JOIN, so invoices without effects are left out. With no
            ' matching rows Sum gives one Null row, which NullToZero shows as 0.00.
            Dim myAdap As New System.Data.OleDb.OleDbDataAdapter(Sql, mConn)
            For Each oParam As Object In lstParams
                myAdap.SelectCommand.Parameters.AddWithValue("?", oParam)
            Next
            Dim myTable As New DataTable
            myAdap.Fill(myTable)
            If myTable.Rows.Count = 1 Then
                txtTotal.Text = Format(NullToZero(myTable.Rows(0).Item("xTotalImport")), "#,0.00")
            End If
            myAdap.Dispose()
            myTable.Dispose()
            '
        Catch ex As Exception
            MsgBox(Me.Name & " zCarregarDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '
    Private Sub zOmplirCombosFiltres()
        ' Each combo is cleared and gets a translated "all" text as its first item; every filter
        ' compares the combo text with Items(0) to mean no filter. Situation defaults to Items(1),
        ' the first situation of the accounting, so it needs at least one; with none, the error is
        ' reported and the combos after it are not filled.
        Try
            '
            '- SITUACIÓ
            '
            comboSituació.Items.Clear()
            comboSituació.Items.Add(Trad("Totes{ES}Todas", "Totes", False))
            Dim sArr() As String = LaActual.ccEfectesSituacions
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboSituació.Items.Add(sArr(i))
                Next
            End If
            comboSituació.Text = CType(Me.comboSituació.Items(1), String)
            '
            '- FORMA DE PAGAMENT
            '
            comboForPag.Items.Clear()
            comboForPag.Items.Add(Trad("Totes{ES}Todas", "Totes", False))
            sArr = LaActual.ccEfectesForPags
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboForPag.Items.Add(sArr(i))
                Next
            End If
            comboForPag.Text = CType(Me.comboForPag.Items(0), String)
            '
            '- SÈRIE
            '
            comboSèrie.Items.Clear()
            comboSèrie.Items.Add(Trad("Totes{ES}Todas", "Totes", False))
            sArr = LaActual.ccFacturesSèries
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboSèrie.Items.Add(sArr(i))
                Next
            End If
            comboSèrie.Text = CType(Me.comboSèrie.Items(0), String)
            '
            '- GRUP
            '
            comboGrup.Items.Clear()
            comboGrup.Items.Add(Trad("Tots{ES}Todos", "Tots", False))
            sArr = LaActual.ccFacturesGrups
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboGrup.Items.Add(sArr(i))
                Next
            End If
            comboGrup.Text = CType(Me.comboGrup.Items(0), String)
            '
            '- AGENT
            '
            comboAgent.Items.Clear()
            comboAgent.Items.Add(Trad("Tots{ES}Todos", "Tots", False))
            sArr = LaActual.ccFacturesAgents
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboAgent.Items.Add(sArr(i))
                Next
            End If
            comboAgent.Text = CType(Me.comboAgent.Items(0), String)
            '
            '- GERENT
            '
            comboGerent.Items.Clear()
            comboGerent.Items.Add(Trad("Tots{ES}Todos", "Tots", False))
            sArr = LaActual.ccFacturesGerents()
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboGerent.Items.Add(sArr(i))
                Next
            End If
            comboGerent.Text = CType(Me.comboGerent.Items(0), String)
        Catch ex As Exception
            MsgBox("zOmplirComboFiltres" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '
#End Region

    ''' <summary>
    ''' Needs two or more selected effects of one client, and of one currency when the currency
    ''' option is on. It totals amounts, builds an observations text of series and numbers, and
    ''' after confirmation opens frmCCFacturaAlta prefilled and locked. When an effect comes back in
    ''' mpbCarIdNouEfecte, it writes the observations to it and its invoice, marks the originals '@'
    ''' with a link to it, then locates the new effect and opens the editor.
    ''' </summary>
    Private Sub mnuUtilitatsAgrupar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitatsAgrupar.Click
        '
        Dim sMsg As String = ""
        Dim strAdrec As String = LaActual.CarCliSèrieAgrupació
        Dim sCliSituació As String = ""
        Dim sCliDivisa As String = ""
        Dim sCliClient As String = ""
        Dim sSerieAnterior As String = ""
        Dim dbImportTotal As Double = 0
        Dim dbImportTotalDivisa As Double = 0
        Dim sObservacions As String = ""
        Dim sCCBanc As String = ""
        Dim iEfecte As Integer = 0
        Dim sSituació As String = ""
        '
        '-  validacions inicials
        '
        Try
            If dgv1.SelectedRows.Count < 2 Then
                sMsg = Trad(2080.021, "Seleccioneu dos o més efectes a agrupar clicant els botons", False) & fCR(1) _
                    & Trad(2080.022, "de la columna esquerra tot mantenint premuda la tecla 'Ctrl'", False)
                MsgBox(sMsg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            '
            '   recorro les files per determinar els paràmetres de la proposta de la transacció
            '   - Verificacions:
            '       - Que tots els efectes pertanyin al mateix compte de client
            '       - Que tots els efectes pertanyin a la mateixa divisa
            '
            Dim myRw As DataGridViewRow
            For iEfecte = 0 To dgv1.SelectedRows.Count - 1
                myRw = dgv1.SelectedRows(iEfecte)
                '
                sSituació = Trim(myRw.Cells("CarSituació").Value)
                ' Distinct situations collect with a trailing space each. Example: A, A, B gives
                ' "A B ", which the warning below shows.
                If sSituació <> "" Then If InStr(sCliSituació, sSituació) = 0 Then sCliSituació &= sSituació & " "
                If iEfecte = 0 Then
                    sCliClient = myRw.Cells("FacClient").Value
                Else
                    If sCliClient <> myRw.Cells("FacClient").Value Then
                        sMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) _
                             & Trad(2080.011, "Diversos comptes entre els efectes escollits", False)
                        MsgBox(sMsg, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If

                End If
                '
                If LaActual.OpcióDivisa Then
                    If iEfecte = 0 Then
                        sCliDivisa = myRw.Cells("FacDivisa").Value
                    Else
                        If sCliDivisa <> myRw.Cells("FacDivisa").Value Then
                            sMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) _
                                  & Trad(2010.201, "Diversos tipus de divisa entre els venciments", False)
                            MsgBox(sMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    End If
                    ' The currency total is added only with the currency option on, so the
                    ' proposal shows it only in that case and when it is not zero.
                    dbImportTotalDivisa += myRw.Cells("CarImportDivisa").Value
                End If
                dbImportTotal += myRw.Cells("CarImport").Value
                '
                If Trim(CType(myRw.Cells("CarCCBanc").Value, String)) <> "" Then
                    ' When several rows have a bank, the one read last is kept.
                    sCCBanc = CType(myRw.Cells("CarCCBanc").Value, String)
                End If
                ' CAS SÈRIES DISTINTES
                If Trim(CType(myRw.Cells("FacSerie").Value, String)) = sSerieAnterior Then
                    ' A row with the same series as the previous one adds only its number. Example
                    ' in SelectedRows order (A,10), (A,11), (B,5): "A/10 ;11 B/5 ".
                    sObservacions = (sObservacions + ";") & myRw.Cells("FacNúmero").Value & " "
                Else
                    sObservacions = sObservacions + Trim(CType(myRw.Cells("FacSerie").Value & "", String)) + "/" & myRw.Cells("FacNúmero").Value & " "
                End If
                sSerieAnterior = Trim(CType(myRw.Cells("FacSerie").Value, String))
            Next
            '
            '-  si he enganxat efectes amb situacions, mostro
            '
            If sCliSituació <> "" Then
                sMsg = Trad(111, "ATENCIÓ !!", False) & fCR(1) _
                     & Trad(2010.202, "Heu seleccionat efectes en situació #1. Segur que voleu continuar?", False)
                sMsg = Replace(sMsg, "#1", sCliSituació)
                If MsgBox(sMsg, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            End If
            '
            '-  proposta de la nova factura de la ''' sèrie ''' 
            '
            sMsg = Trad(2080.001, "Voleu agrupar els #1 efectes en un nou efecte per un import de #2 ?", False)
            sMsg = Replace(sMsg, "#1", dgv1.SelectedRows.Count)
            If dbImportTotalDivisa <> 0 Then
                sMsg = Replace(sMsg, "#2", Format(dbImportTotal, "standard") & " €  (" & Format(dbImportTotalDivisa, "standard") & " " & sCliDivisa & ") ")
            Else
                sMsg = Replace(sMsg, "#2", Format(dbImportTotal, "standard") & " €")
            End If
            sMsg &= fCR(2) & Trad(2080.002, "Els efectes originals NO s'esborraran, s'hi canviarà la situació a 'GR'", False) _
                 & fCR(1) & Trad(2080.003, "El nou efecte agrupat es generarà amb la situació en blanc (pendent)", False)
            ' The 'GR' placeholder in the translated text is replaced by the translated wording
            ' for '@', the situation the grouped effects receive.
            sMsg = Replace(sMsg, "'GR'", Trad("'@' (Agrupat){ES}'@' (Agrupado)", "", False))
            If MsgBox(sMsg, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            '
            '-----------------------------------------
            '-  ALTA DEL NOU EFECTE AGRUPAT
            '-----------------------------------------
            '
            mpbCarIdNouEfecte = 0   '-  inicialitzo la variable que es canviarà de valor
            '-  en el partit de voler editar el novia efecte introduït..
            Dim frmLB As New frmCCFacturaAlta
            Dim cptFactura As New clsGwCCFactura
            Dim cptEfecte As New clsGwCCEfecte
            With frmLB
                '- valors inicials a suggerir
                .txtFacSerie.Text = UCase(LaActual.CarCliSèrieAgrupació)
                ' Suggests the next number of the grouping series, the last number found plus one.
                .txtFacNúmero.Text = cptFactura.BuscarÚltimFacNúmero(LaActual, LaActual.CarCliSèrieAgrupació) + 1
                .txtFacClient.Text = sCliClient
                .txtFacImportTotal.Text = Format(dbImportTotal, "standard")
                .txtFacImportTotalDivisa.Text = Format(dbImportTotalDivisa, "standard")
                .txtFacDivisa.Text = sCliDivisa
                '
                .txtFacClient.Enabled = False
                .txtFacImportTotal.Enabled = False
                .txtFacImportTotalDivisa.Enabled = False
                .txtFacDivisa.Enabled = False
                '-------------------
                '-  modal, doncs:
                .ShowDialog()
                .Dispose()
                '
            End With
            frmLB = Nothing
            '
            If mpbCarIdNouEfecte = 0 Then Exit Sub
            '
            '-  modifico l'efecte amb les observacions generals
            '
            With cptEfecte
                ' The new effect is loaded by the id the dialog left; its CarFactura then loads
                ' the new invoice, and both get the observations text.
                .Carregar(LaActual, mpbCarIdNouEfecte)
                .CarObservacions = sObservacions
                .Desar(LaActual)
            End With
            '
            '-  modifico la factura
            '
            With cptFactura
                .Carregar(LaActual, cptEfecte.CarFactura)
                .FacObservacions = sObservacions
                .Desar(LaActual)
            End With
            '
            '-  modifico les situacions dels efectes agrupats
            '
            For Each myRw In dgv1.SelectedRows
                '
                With cptEfecte
                    ' The grid has not been reloaded since the checks above, so SelectedRows are
                    ' still the validated effects being grouped.
                    .Carregar(LaActual, myRw.Cells("CarId").Value)
                    .CarSituació = "@"      '-  'GR', Efecte agrupat
                    ' Each original gets the new invoice's series and number in brackets before
                    ' its own observations, for example "[S/57]" plus the old text, and
                    ' CarAgrupatId points to the new effect.
                    .CarObservacions = "[" & Trim(cptFactura.FacSerie) & "/" & Trim(cptFactura.FacNúmero) & "]" & .CarObservacions & ""
                    .CarAgrupatId = mpbCarIdNouEfecte
                    '
                    .Desar(LaActual)
                    '
                End With
                '
            Next
            '-  actualitzo l'array de Sèries
            '
            comboSèrie.Items.Clear()
            ' The series list is refilled because the grouping series may be new. Resetting the
            ' combo raises SelectedIndexChanged, whose handler reloads the grid, so the new effect
            ' can be found by the search below.
            comboSèrie.Items.Add(Trad("Totes{ES}Todas", "Totes", False))
            Dim sArr() As String = LaActual.ccFacturesSèries
            If Not sArr Is Nothing Then
                For i As Integer = 0 To sArr.Count - 1
                    comboSèrie.Items.Add(sArr(i))
                Next
            End If
            comboSèrie.Text = CType(Me.comboSèrie.Items(0), String)
            '
            '-  busco el registre a la terceta DGV
            '
            Dim iFila As Integer = 0
            For Each DR As DataGridViewRow In dgv1.Rows
                If DR.Cells("CarId").Value = mpbCarIdNouEfecte Then
                    iFila = DR.Index
                    dgv1.CurrentCell = dgv1(dgv1.Columns("FacNúmero").Index, iFila)
                    xEditar()
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(Me.Name & "_mnuAgrupar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub lblFiltre3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFiltre3.Click

    End Sub

    ''' <summary>
    ''' Passes the CarId of each selected row, or of the current row if none is selected, to
    ''' frmCCTraspassar436, shows it modally, then reloads the grid and moves back to the row that
    ''' was current before.
    ''' </summary>
    Private Sub mnuUtilitats436_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitats436.Click
        '
        '-  Traspàs dels efectes triats al compte de clients de dubtós cobrament
        '
        Dim iEfectes As Integer = dgv1.SelectedRows.Count
        Dim myEfecte As DataGridViewRow
        '
        Dim iComptador As Integer = 0
        Dim iFila As Integer = 0
        '
        Try
            '
            '-  Carrego un valor sempre (el que sigui el que es vegi)
            '
            If iEfectes = 0 Then
                If Not IsNothing(dgv1.CurrentRow) Then
                    dgv1.CurrentRow.Selected = True
                    iEfectes = 1
                Else
                    Exit Sub
                End If
            End If
            '
            Dim frmLB As New frmCCTraspassar436
            ' The array is sized to the count. Example: 3 selected effects give indices 0 to 2,
            ' filled in SelectedRows order.
            ReDim frmLB.mEfectes(iEfectes - 1)
            '
            '   amb un bucle preparo la matriu de valors
            '
            For iComptador = 0 To iEfectes - 1
                myEfecte = dgv1.SelectedRows(iComptador)
                frmLB.mEfectes(iComptador) = myEfecte.Cells("CarId").Value
            Next

            '
            '-  localitzo l'id de l'efecte actiu
            '
            If IsNothing(dgv1.CurrentRow) Then
                mCarId = 0
                mFacId = 0
            Else
                mCarId = IIf(IsDBNull(dgv1.CurrentRow.Cells("CarId").Value), 0, dgv1.CurrentRow.Cells("CarId").Value)
                mFacId = IIf(IsDBNull(dgv1.CurrentRow.Cells("FacId").Value), 0, dgv1.CurrentRow.Cells("FacId").Value)
            End If
            With frmLB
                .ShowDialog()
                .Dispose()
            End With
            '
            zCarregarDGV()
            If mCarId <> 0 Then
                '
                '- trobo la fila amb idvalor = mCarId i la deixo selecionada
                '
                iFila = 0
                For Each DR As DataGridViewRow In dgv1.Rows
                    If DR.Cells("CarId").Value = mCarId Then
                        iFila = DR.Index
                        dgv1.CurrentCell = dgv1(dgv1.Columns("FacNúmero").Index, iFila)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(Me.Name & "_mnu436" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that all selected effects, or the current one, belong to one client, sums amounts,
    ''' lists up to 13 effects, and after confirmation creates a collection record, fills its
    ''' header, attaches the effect ids, opens frmCCCobrament on it and reloads the grid.
    ''' </summary>
    Private Sub mnuUtilitatsCobrament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUtilitatsCobrament.Click
        Dim myEfecte As New DataGridViewRow
        Dim strClient As String = ""
        Dim strDescripció As String = ""
        Dim dblImport As Double = 0
        Dim dblImportDivisa As Double = 0
        Dim strCodiDivisa As String = ""
        Dim strMissatge As String = ""
        Dim listEfectes As New Collection
        Dim mCobrament As clsGwCCCobrament
        Dim lngCobrId As Long = 0
        Try
            '
            '-  vaig component el missatge de proposta
            '-  i es mostra suma de l'import
            '-  vaig carregant la Collection amb els CarId
            '
            If dgv1.SelectedRows.Count = 0 Then
                If Not IsNothing(dgv1.CurrentRow) Then dgv1.CurrentRow.Selected = True
            End If
            '
            For Each myEfecte In dgv1.SelectedRows
                '
                '-   controlar que tots els efectes triats corresponguin al mateix Client
                '
                If strClient = "" Then
                    strClient = myEfecte.Cells("FacClient").Value
                    strDescripció = myEfecte.Cells("ComDescripció").Value
                    ' Appending "" turns a DBNull currency into an empty code.
                    strCodiDivisa = myEfecte.Cells("FacDivisa").Value & ""
                End If
                ' The first row sets the client; any later row with a different FacClient stops
                ' the process and shows both accounts with their descriptions.
                If strClient <> myEfecte.Cells("FacClient").Value Then
                    strMissatge = "No es pot iniciar un cobrament amb efectes de diferents clients.{ES}No se puede iniciar un cobro con efectos de diferentes clientes."
                    strMissatge = Trad(strMissatge, "", False)
                    strMissatge += fCR(2) & strClient & "  " & strDescripció & fCR(1) & myEfecte.Cells("FacClient").Value & "  " & myEfecte.Cells("ComDescripció").Value
                    MsgBox(strMissatge, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                '
                '-  efectes
                '
                listEfectes.Add(myEfecte.Cells("CarId").Value)
                '
                '-  imports
                '
                dblImport += myEfecte.Cells("CarImport").Value
                dblImportDivisa += myEfecte.Cells("CarImportDivisa").Value
                '
                '-  Llistat efectes
                '
                If listEfectes.Count > 13 Then
                    strMissatge += "."
                Else
                    ' The amount is left-padded with underscores to 11 characters. Example:
                    ' "1,234.50" becomes "___1,234.50".
                    strMissatge += myEfecte.Cells("FacSerie").Value & " " & myEfecte.Cells("FacNúmero").Value & "  " & myEfecte.Cells("FacData").Value & "    " & myEfecte.Cells("CarVenciment").Value & "    " & Microsoft.VisualBasic.Right("___________" & Format(myEfecte.Cells("CarImport").Value, "#,0.00"), 11) & " €" & fCR(1)
                End If
            Next
            '
            strMissatge = Trad("Voleu iniciar un cobrament de   {ES}Desea iniciar un cobro de   ", "", False) & strDescripció & fCR(1) _
                        & Trad("per un import de {ES}por un importe de   ", "", False) & Format(dblImport, "#,0.00") & " € " & fCR(1) _
                        & Trad("dels efectes següents ?:{ES}de los efectos siguientes ?:", "", False) & fCR(2) & strMissatge
            ' This prompt is a plain Yes/No, so Yes is the default button.
            If MsgBox(strMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            '
            '-  crear el cobrament
            '-  incorporar efectes sel.leccionats al cobrament intern generat
            '-  invocar a l'edició pantalla de cobraments
            '-  final
            '
            mCobrament = New clsGwCCCobrament
            ' CrearNouRegistre returns the new record id; with 0 nothing else is done and no
            ' message is shown.
            lngCobrId = mCobrament.CrearNouRegistre(LaActual)
            If lngCobrId <> 0 Then
                With mCobrament
                    .Carregar(LaActual, lngCobrId)
                    .CobrCapData = Today()
                    ' The collection type starts from the last type saved in the registry under
                    ' the product name, or "X" if none was saved.
                    .CobrCapTip = GetSetting(Application.ProductName, "Settings", "UltimTipusCobrament", "X")
                    .CobrCapAscIdCap = 0
                    .CobrCapClient = strClient
                    .CobrCapCaixa = ""
                    .CobrCapImport = dblImport
                    .CobrCapDescripció = ""
                    .CobrCapXec = 0
                    .CobrCapDivisa = strCodiDivisa
                    .CobrCapImportDivisa = dblImportDivisa
                    '
                    If .Desar(LaActual) Then
                        ' Effects are attached and the collection form opened only when the header
                        ' was saved.
                        .AfegirEfectesCobrar(LaActual, listEfectes)
                        '
                        Dim frmLB As New frmCCCobrament
                        With frmLB
                            .mCobrCapId = lngCobrId
                            .ShowDialog()
                        End With
                        '
                        '-  efecto els canvis (afegir - treure efectes)
                        '
                        zCarregarDGV()
                    End If
                End With
                '
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " mnuUtilitatsCobrament" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Requires at least one selected row. When mUnSolExercici is set, every CarVenciment must fall
    ''' in the exercise of the first one. The CarId of each selected row then goes into pbTriats and
    ''' the form closes.
    ''' </summary>
    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        Dim sMsg As String

        If dgv1.SelectedRows.Count > 0 Then      '- almenys ha de ser un efecte els triats
            '
            If mUnSolExercici Then      'Obligar a que totes les dates de venciment 
                'hagin de ser del mateix exercici -> 
                'Només si mUnSolExercici = true
                '
                Dim sExercici = ""
                For Each DV As DataGridViewRow In dgv1.SelectedRows
                    If sExercici = "" Then
                        ' The first row fixes the exercise; any later row whose date gives a
                        ' different exercise stops before pbTriats is touched, so it keeps its
                        ' previous contents.
                        sExercici = LaActual.QuinExerciciEs(DV.Cells("CarVenciment").Value)
                    Else
                        If sExercici <> LaActual.QuinExerciciEs(DV.Cells("CarVenciment").Value) Then
                            sMsg = Trad("ATENCIÓ: En una remesa a la vista, totes les dates de venciment han de ser del mateix exercici.{ES}ATENCION: En una remesa a la vista, todas las fechas de vencimiento deben pertenecer al mismo ejercicio.", "", False)
                            MsgBox(sMsg, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If

                    End If

                Next
                '
            End If
            '
            pbTriats.Clear()
            For Each rw As DataGridViewRow In dgv1.SelectedRows
                pbTriats.Add(rw.Cells("CarId").Value, Nothing, Nothing, Nothing)
            Next
            Me.Close()
            '
        Else
            sMsg = "Seleccioneu els efectes prement el requadre a l'esquerra de cada línia.{ES}Seleccione los efectos pulsando el recuadro a la izquierda de cada linea."
            MsgBox(Trad(sMsg, "", False), MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' pbTriats is emptied, so after Cancel no effect is left chosen.
        pbTriats.Clear()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for a destination accounting, which must not be the current one and must have the
    ''' effects option on and not be 'P', then confirms. It stops if any selected invoice already
    ''' exists there; otherwise each selected effect is copied, creating its invoice in the
    ''' destination the first time it is met.
    ''' </summary>
    Private Sub mnuTraspàsPosterior_Click(sender As Object, e As System.EventArgs) Handles mnuTraspàsPosterior.Click
        '
        Dim cptComptabilitat As New clsGwComptabilitat
        Dim cnnConexió As New OleDb.OleDbConnection
        Dim sNomBD As String = ""                   'Nom de la compta. de destinació
        Dim sMsg As String = ""                     'missatges
        Dim bCorrecte As Boolean = False
        Dim lngFacturesTraspassades As Long = 0     'Facturas traspasadas
        Dim lngEfectesTraspasats As Long = 0        'Efectos traspasados
        Dim lngFacIdDestí As Long = 0               'Factura ja existent a la compta destí
        Dim clsFacturaOrigen As New clsGwCCFactura
        Dim clsEfecteOrigen As New clsGwCCEfecte
        Dim clsFacturaDestí As New clsGwCCFactura
        Dim clsEfecteDestí As New clsGwCCEfecte
        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            '
            '   demano la Cpta. de destinació, que:
            '       - no ha de ser la mateixa
            '       - ha d'estar Amb gestió de Cartera
            '------------------------------------------------------------------------

            sNomBD = cptComptabilitat.Explorar(LaActual.Camí)
            If sNomBD <> "" Then
                ' The paths are compared without regard to letter case.
                If UCase(sNomBD) = UCase(LaActual.Camí) Then
                    sMsg = Trad("La comptabilitat de destinació no pot ser la mateixa que la actual{ES}La contabilidad de destino, no puede ser la misma que la actual", "", False)
                    MsgBox(sMsg, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                '
                '==================================================================
                With cptComptabilitat
                    If .Carregar(sNomBD, False, False, True, "") = True Then   ' ok
                        bCorrecte = True
                        If .OpcióCarCli = False Then
                            bCorrecte = False
                            sMsg = Trad("La comptabilitat de destinació no té activada l'opció de cartera.{ES}La contabilidad de destino no tiene activada la opción de cartera.", "", False)
                            MsgBox(sMsg, MsgBoxStyle.Exclamation)

                        End If
                        ' Destination accountings in situation 'P' are refused; each failed check
                        ' shows its own message, so both can appear.
                        If .CarCliSituació = "P" Then
                            bCorrecte = False       '-  'P' significa "Pendent de traspàs"
                            sMsg = Trad("La comptabilitat de destinació té pendent el traspàs inicial de la cartera.{ES}La contabilidad de destino tiene pendiente el traspaso inicial de la cartera.", "", False)
                            MsgBox(sMsg, MsgBoxStyle.Exclamation)
                        End If
                        If bCorrecte Then
                            ' Falls back to the current row when nothing is selected, so the count
                            ' in the message covers it.
                            If dgv1.SelectedRows.Count = 0 Then If Not IsNothing(dgv1.CurrentRow) Then dgv1.CurrentRow.Selected = True
                            sMsg = Trad("Traspàs de # efectes de la cartera actual a la comptabilitat:{ES}Traspaso de # efectos de la cartera actual a la contabilidad:", "", False)
                            sMsg = Replace(sMsg, "#", dgv1.SelectedRows.Count)
                            sMsg &= fCR(2) & .Nom & fCR(2) & Trad("Voleu iniciar el traspàs ?{ES}Desea iniciar el traspaso ?", "", False)
                            bCorrecte = (MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes)
                        End If
                        '
                        '   comprovo que no han d'haver factures incorporades a la cartera de destinació
                        '
                        If bCorrecte Then
                            Cursor = Cursors.WaitCursor
                            For Each myFactura As DataGridViewRow In dgv1.SelectedRows
                                ' A non-zero id from the lookup means that series and number
                                ' already exist in the destination; the first such invoice cancels
                                ' the whole move before anything is written.
                                If clsFacturaDestí.CercarIdPerSerie_Número(cptComptabilitat, myFactura.Cells("FacSerie").Value, myFactura.Cells("FacNúmero").Value) Then
                                    bCorrecte = False
                                    sMsg = Trad("La Factura ### ja existeix a la comptabilitat de destinació.{ES}La Factura ### ya existe en la contabilidad de destino.", "", False) & fCR(2) _
                                                & Trad(3.002, "Procés cancelat", False)
                                    sMsg = Replace(sMsg, "###", myFactura.Cells("FacSerie").Value & " / " & myFactura.Cells("FacNúmero").Value)
                                    MsgBox(sMsg, MsgBoxStyle.Critical)
                                    Exit For
                                End If
                            Next
                            Cursor = Cursors.Default
                        End If

                        If bCorrecte Then
                            Cursor = Cursors.WaitCursor
                            '
                            '- crear:
                            '       factura (si no està creada) (a la comptabilitat de destí)
                            '       efecte      (a la comptabilitat de destí)
                            '
                            For Each myFactura As DataGridViewRow In dgv1.SelectedRows
                                'Nova
                                clsFacturaOrigen = New clsGwCCFactura
                                clsFacturaDestí = New clsGwCCFactura
                                clsEfecteOrigen = New clsGwCCEfecte
                                clsEfecteDestí = New clsGwCCEfecte
                                '
                                lngFacIdDestí = clsFacturaDestí.CercarIdPerSerie_Número(cptComptabilitat, myFactura.Cells("FacSerie").Value, myFactura.Cells("FacNúmero").Value)

                                If lngFacIdDestí = 0 Then
                                    clsFacturaOrigen.Carregar(LaActual, myFactura.Cells("FacId").Value)
                                    clsFacturaDestí = clsFacturaOrigen
                                    With clsFacturaDestí
                                        .ClsComptabilitat = cptComptabilitat
                                        ' FacAsdIdDet stays 0 when it was 0 and becomes -1
                                        ' otherwise, so the yellow mark shows on the copy exactly
                                        ' when it showed on the original.
                                        .FacAsdIdDet = IIf(.FacAsdIdDet = 0, 0, -1)
                                        If .CrearNovaFactura(cptComptabilitat) Then
                                            lngFacturesTraspassades += 1
                                        Else
                                            bCorrecte = False
                                            MsgBox(Trad(3.002, "Procés cancelat", False))
                                            Exit For
                                        End If
                                    End With
                                Else
                                    clsFacturaDestí.Carregar(cptComptabilitat, lngFacIdDestí)
                                End If
                                '-  traspàs de l'efecte (i rel. amb l'original)
                                '
                                clsEfecteOrigen.Carregar(LaActual, myFactura.Cells("CarId").Value)
                                clsEfecteDestí = clsEfecteOrigen
                                With clsEfecteDestí
                                    ' The copied effect is pointed at the destination invoice's id
                                    ' and object before it is created there.
                                    .CarFactura = clsFacturaDestí.FacId
                                    .ClsFactura = clsFacturaDestí
                                    '
                                    If .CrearNouEfecte() Then
                                        lngEfectesTraspasats += 1
                                    Else
                                        bCorrecte = False
                                        MsgBox(Trad(3.002, "Procés cancelat", False))
                                        Exit For
                                    End If
                                End With
                                '
                            Next
                            '
                            If (lngFacturesTraspassades + lngEfectesTraspasats) > 0 Then
                                sMsg = Trad("S'han traspassat #1 factures amb un total de #2 efectes.{ES}Han sido traspasadas #1 facturas con un total de #2 efectos.", "", False)
                                sMsg = Replace(sMsg, "#1", lngFacturesTraspassades)
                                sMsg = Replace(sMsg, "#2", lngEfectesTraspasats)
                                MsgBox(sMsg, MsgBoxStyle.Information)
                            End If
                            Cursor = Cursors.Default
                        End If 'bCorrecte
                    End If
                End With
                '
                cptComptabilitat = Nothing
                '
            End If
            '
        Catch ex As Exception
            MsgBox(Me.Name & " mnuTraspàsPosterior" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
