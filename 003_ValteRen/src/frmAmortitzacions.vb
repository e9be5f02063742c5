' Shows fixed-asset headers (AmortCap) with the sum of their amortization lines (AmortDet) in the
' upper grid, and the lines themselves in the lower grid. From here the user creates, edits and
' deletes headers and lines through modal dialogs, generates a new amortization at a chosen date
' for the selected assets, replaces all assets with those of an earlier accounting file, and
' prints a yearly summary. The filter combo sets mFiltre through xFiltre, and zCarregarDGV reads
' it to query and bind both grids. Entering a header row narrows the detail grid to that header.
' Every action finishes by calling zCarregarDGV, often with the ids to reselect.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms ''' Ojo hay que agregar las referencies si falta
Imports System.ComponentModel

Public Class frmAmortitzacions


#Region "Declaracions"
    ''' <summary>
    ''' Set in Load and cleared by the first Activated event, so the grids load once when the form
    ''' first appears and not on every later activation.
    ''' </summary>
    Private mPrimeraActivació As Boolean
    ''' <summary>
    ''' Replaced by a new read-only connection on each zCarregarDGV call and by a writable one in
    ''' the import. FormClosing closes whatever connection it holds at that moment.
    ''' </summary>
    Private mConn As New OleDbConnection
    ''' <summary>
    ''' Writable connection used only by btAmortitzacions_Click to find and delete lines that have
    ''' not been posted.
    ''' </summary>
    Private mConn2 As New OleDbConnection
    ''' <summary>
    ''' Ids of the current header and detail line. They are copied from the grids before a dialog
    ''' opens, handed to it, and reused afterwards to reselect rows. xEliminar and xEliminarDet
    ''' declare locals with these names, so they do not touch these fields.
    ''' </summary>
    Private mAcId, mAdId As Long
    ''' <summary>
    ''' Keeps the "total out of balance" warning to one message per opening of the form. Only Load
    ''' resets it, so later reloads colour the rows red without warning again.
    ''' </summary>
    Private mAvisDescuadre As Boolean
    Private mClsAmortDet As New clsGWAmortDet
    ''' <summary>
    ''' WHERE clause text placed between the JOIN and the GROUP BY of the header query. It is either
    ''' empty or ends with a space, so the concatenation stays valid SQL.
    ''' </summary>
    Private mFiltre As String
#End Region

#Region "Funcions carregar"


    ''' <summary>
    ''' Maps the combo position to a WHERE clause and reloads. Index 0 gives headers neither
    ''' finished nor dropped, 1 finished but not dropped, 2 dropped whatever their finished flag,
    ''' and 3 all headers. The order matches the items added in Load. Any other index, such as -1
    ''' with nothing selected, keeps the previous clause.
    ''' </summary>
    Private Sub xFiltre()
        'Estableix el filtre, diferent pels immobilitzats
        Try
            If comboFiltreImmob.SelectedIndex = 0 Then mFiltre = "where amortcap.ACFinalitzada = false and amortcap.ACBaixa = false "
            If comboFiltreImmob.SelectedIndex = 1 Then mFiltre = "where amortcap.ACFinalitzada = true and amortcap.ACBaixa = false "
            If comboFiltreImmob.SelectedIndex = 2 Then mFiltre = "where amortcap.ACBaixa = true "
            If comboFiltreImmob.SelectedIndex = 3 Then mFiltre = ""
            zCarregarDGV()

        Catch ex As Exception
            MsgBox(Name & " xFiltre" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both grids from the database. xAcId and xAdId name the header and line to make
    ''' current after loading. 0 normally matches nothing, so the grids keep their default first
    ''' row.
    ''' </summary>
    Private Sub zCarregarDGV(Optional xAcId As Long = 0, Optional xAdId As Long = 0)

        Dim Sql As String
        Dim mDt As DataTable

        ' Groups the header joined to its lines by ACId. First() returns the header fields, which
        ' every joined row of a group repeats. Sum adds the line imports, giving null for a header
        ' without lines because of the LEFT JOIN. Every header column except ACId gets an x
        ' prefix, and the column setup below uses those names.
        Sql = "select AmortCap.ACId, " &
             "First(AmortCap.ACDocument) As xACDocument, " &
             "First(AmortCap.ACData) As xACData, " &
             "First(AmortCap.ACProveidorNIF) As xACProveidorNIF, " &
             "First(AmortCap.ACProveidorNom) As xACProveidorNom, " &
             "First(AmortCap.ACIniciAmortitzacio) As xACIniciAmortitzacio, " &
             "First(AmortCap.ACDescripcioBe) As xACDescripcioBe, " &
             "First(AmortCap.ACValorAdquisicio) As xACValorAdquisicio, " &
             "First(AmortCap.ACTipusAmort) As xACTipusAmort, " &
             "First(AmortCap.ACTipusDespesa) As xACTipusDespesa, " &
             "First(AmortCap.ACCompteImmob) As xACCompteImmob, " &
             "First(AmortCap.ACDescripcioImmob) As xACDescripcioImmob, " &
             "First(AmortCap.ACCompteAmortAcum) As xACCompteAmortAcum, " &
             "First(AmortCap.ACDescripcioAmortAcum) As xACDescripcioAmortAcum, " &
             "First(AmortCap.ACCompteDespesa) As xACCompteDespesa, " &
             "First(AmortCap.ACDescripcioDespesa) As xACDescripcioDespesa, " &
             "First(AmortCap.ACBaixa) As xACBaixa, " &
             "First(AmortCap.ACTotalAmortitzat) As xACTotalAmortitzat, " &
             "First(AmortCap.ACDivisa) As xACDivisa, " &
             "First(AmortCap.ACCentreCost) As xACCentreCost, " &
             "First(AmortCap.ACMesos) As xACMesos, " &
             "First(AmortCap.ACPercentAnual) As xACPercentAnual, " &
             "First(AmortCap.ACFinalitzada) As xACFinalitzada, " &
             "Sum(AmortDet.ADImport) As xSumaADImport " &
              "FROM AmortCap " &
              "LEFT JOIN AmortDet ON AmortCap.ACId = AmortDet.ADACId " &
              mFiltre &
              "GROUP BY AmortCap.ACId"

        ' Opening and filling happen before the Try, so an error here reaches the caller instead
        ' of the message at the end of this method.
        mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
        mConn.Open()

        Dim mDaCapçalera As New OleDbDataAdapter(Sql, mConn)
        Dim mDtCapçalera As New DataTable
        mDaCapçalera.Fill(mDtCapçalera)

        Try

            ' Sorting on the id descending puts the newest header first. It is also what
            ' DefaultView.Find searches on further down, since Find looks in the sort column.
            mDtCapçalera.DefaultView.Sort = "ACID DESC"
            BS_DGV.DataSource = mDtCapçalera
            BS_DGV.Filter = ""

            ' The navigator's own add and delete buttons are hidden because headers are created
            ' and removed only through xNou and xEliminar, which apply their checks.
            With BN_DGV
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With
            dgv1.ReadOnly = True
            dgv1.DataSource = BS_DGV
            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv1.EnableHeadersVisualStyles = False

            ' nCol gives the left-to-right order. Each block below takes the next position and
            ' sets width, header text and alignment. Hidden columns still use up a position.
            Dim nCol As Integer = 0
            With dgv1.Columns("ACId")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 40
                .HeaderText = "ID"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            nCol += 1
            With dgv1.Columns("xACDescripcioBe")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 150
                .HeaderText = Trad("Descripció{ES}Descripción")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACData")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = Trad("Data compra{ES}Fecha compra")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACDocument")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 120
                .HeaderText = Trad(70, "Document")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACIniciAmortitzacio")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = "Inic.Amort."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            ' Money columns use the "#,0.00" format, the same format the delete confirmations use
            ' for the acquisition value and the import.
            With dgv1.Columns("xACValorAdquisicio")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 80
                .HeaderText = Trad("Valor adquisició{ES}Valor adquisición")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            nCol += 1
            With dgv1.Columns("xACTotalAmortitzat")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 80
                .HeaderText = Trad("Total amortitzat{ES}Total amortizado")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            nCol += 1
            With dgv1.Columns("xACPercentAnual")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = "% Anual"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            nCol += 1
            With dgv1.Columns("xACMesos")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = Trad("Mesos{ES}Meses")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            nCol += 1
            With dgv1.Columns("xACTipusAmort")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 60
                .HeaderText = "Tip. amort."
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            nCol += 1
            With dgv1.Columns("xACTipusDespesa")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 60
                .HeaderText = Trad("Tipus despesa{ES}Tipo gasto")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            nCol += 1
            ' The per-header sum of line imports stays hidden. The balance check below reads it to
            ' compare against the stored total amortized.
            With dgv1.Columns("xSumaADImport")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 120
                .HeaderText = "Suma"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            nCol += 1
            With dgv1.Columns("xACProveidorNIF")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 80
                .HeaderText = Trad(43, "Proveïdor")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACProveidorNom")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 120
                .HeaderText = Trad(43, "Proveïdor")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACCompteImmob")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 65
                .HeaderText = Trad("Compte Inmobilitzat{ES}Cuenta Inmovilizado")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACCompteAmortAcum")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 65
                .HeaderText = Trad("Compte amort. acum.{ES}Cuenta amort. acum.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACCompteDespesa")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 65
                .HeaderText = Trad("Compte despesa{ES}Cuenta gasto")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACCentreCost")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 65
                .HeaderText = Trad(12, "Centre de cost")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            nCol += 1
            With dgv1.Columns("xACDivisa")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 50
                .HeaderText = "Divisa"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACDescripcioAmortAcum")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 120
                .HeaderText = Trad("Descripció cte.amort.acum.{ES}Descripción cta.amort.acum.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACDescripcioDespesa")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 120
                .HeaderText = Trad("Descripció cte.despesa{ES}Descripción cta.gasto")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACDescripcioImmob")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 120
                .HeaderText = Trad("Descripció cte. immob.{ES}Descripción cta.inmob.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgv1.Columns("xACBaixa")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 40
                .HeaderText = Trad("Baixa{ES}Baja")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            nCol += 1
            With dgv1.Columns("xACFinalitzada")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 65
                .HeaderText = Trad("Finalitzada{ES}Finalizada")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            dgv1.Visible = True

            ' Find returns the row position in the sorted DefaultView, which is the list the
            ' BindingSource shows, so it can be used directly as the grid row index. When nothing
            ' matches it returns -1 and the current cell is left alone.
            If mDtCapçalera.Rows.Count > 0 Then
                Dim QuinaFila As Integer = mDtCapçalera.DefaultView.Find(xAcId)
                If QuinaFila >= 0 Then dgv1.CurrentCell = dgv1(dgv1.Columns("ACId").Index, Math.Max(0, QuinaFila))
            End If

            ' Colours red every header whose stored total amortized, rounded to cents, differs
            ' from the rounded sum of its lines, with a null sum counted as 0. For example, a
            ' stored total of 1200.00 whose lines add up to 1100.00 turns red. Headers with a
            ' total of 0 are skipped even if they have lines. An exception ends the loop quietly,
            ' so the rows after it are not checked.
            Try
                For Each x As DataGridViewRow In dgv1.Rows
                    If x.Cells("xACTotalAmortitzat").Value <> 0 Then
                        If Math.Round(IIf(IsDBNull(x.Cells("xSumaADImport").Value), 0, x.Cells("xSumaADImport").Value), 2) <> Math.Round(x.Cells("xACTotalAmortitzat").Value, 2) Then
                            x.DefaultCellStyle.BackColor = Color.Red
                            If mAvisDescuadre = False Then
                                MsgBox(Trad("El total amortitzat d'alguna línia està desquadrat{ES}El total amortizado de alguna linea está descuadrado"))
                                mAvisDescuadre = True ' Disparem l'avís una vegada
                            End If
                        End If
                    End If
                Next
            Catch exFila As Exception
            End Try
            'Tabla detalle 
            Dim mDtDetall As New DataTable
            Dim mDaDetall As New OleDbDataAdapter
            Dim mSql2 As String
            ' Loads every detail line of every header. dgv1_CellEnter then narrows the
            ' BindingSource with a filter on ADACId instead of running a query for each header.
            mSql2 = "SELECT AmortDet.*, true as xProva FROM AmortDet "
            mDaDetall = New OleDbDataAdapter(mSql2, mConn)
            mDtDetall = New DataTable
            mDaDetall.Fill(mDtDetall)
            With BN_Detall
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_Detall
            End With
            dgvDet.ReadOnly = True
            ' Sorting on the line id descending puts each header's newest line first, and it is
            ' the key used by Find below. xNouDet relies on this ordering to pick up a line it has
            ' just created.
            mDtDetall.DefaultView.Sort = "ADId DESC"
            BS_Detall.DataSource = mDtDetall
            dgvDet.DataSource = BS_Detall

            nCol = 0
            With dgvDet.Columns("ADId")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 40
                .HeaderText = "ID"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            nCol += 1
            With dgvDet.Columns("ADACId")
                .DisplayIndex = nCol
                .Visible = False
                .Width = 40
                .HeaderText = "ID Cap"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgvDet.Columns("ADDataInici")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = Trad("Data inici{ES}Fecha inicio")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgvDet.Columns("ADData")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 68
                .HeaderText = Trad(8, "Data")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            nCol += 1
            With dgvDet.Columns("ADImport")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 80
                .HeaderText = Trad(11, "Import")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
            End With

            nCol += 1
            With dgvDet.Columns("ADPercentAnual")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 70
                .HeaderText = "% Anual"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            nCol += 1
            With dgvDet.Columns("ADObservacio")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 150
                .HeaderText = Trad(82, "Observacions")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            ' ADAsdIdDet links the line to its accounting entry. 0 marks a line not yet posted,
            ' which dgvDet_CellFormatting paints yellow and which xNouDet and xEliminarDet test.
            ' Imported lines carry -1.
            With dgvDet.Columns("ADAsdIdDet")
                .DisplayIndex = nCol
                .Visible = True
                .Width = 60
                .HeaderText = Trad(18.001, "Assent.")
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            dgvDet.Visible = True

            ' Same reselection as in the header grid, this time for the detail line id passed in.
            ' 0 usually matches nothing.
            If mDtDetall.Rows.Count > 0 Then
                Dim QuinaFila21 As Integer = mDtDetall.DefaultView.Find(xAdId)
                If QuinaFila21 >= 0 Then
                    dgvDet.CurrentCell = dgvDet(dgvDet.Columns("ADId").Index, Math.Max(0, QuinaFila21))
                End If
            End If

            ' The DataTables keep their rows after the connection closes, so the grids remain
            ' usable while it is closed.
            mConn.Close()

        Catch ex As Exception
            mConn.Close()
            MsgBox(Name & " zCarregarDGV" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region

#Region "Load i temes generals"

    ''' <summary>
    ''' Saves the window position and size under the form name for the next opening, then closes
    ''' both connections if either is still open.
    ''' </summary>
    Private Sub frmAmortitzacions_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        If mConn.State <> ConnectionState.Closed Then mConn.Close()
        If mConn2.State <> ConnectionState.Closed Then mConn2.Close()

    End Sub

    ''' <summary>
    ''' Restores the saved window geometry, translates the captions and fills the filter combo. The
    ''' actual data load waits for the first Activated event.
    ''' </summary>
    Private Sub frmAmortitzacions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            mPrimeraActivació = True
            mAvisDescuadre = False

            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, 1000, 700, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, 600, 600, pbYmax)

            Me.Text = Trad(Me.Tag, Me.Text, True)
            ' Translates menu text through three levels wherever an item has a Tag.
            For Each mnuPral As ToolStripMenuItem In MenuStrip1.Items
                If Not IsNothing(mnuPral.Tag) Then mnuPral.Text = Trad(mnuPral.Tag, mnuPral.Text, True)

                If mnuPral.HasDropDownItems Then
                    For Each mnuSec In mnuPral.DropDownItems
                        If Not IsNothing(mnuSec.Tag) Then mnuSec.Text = Trad(mnuSec.Tag, mnuSec.Text, True)
                        ' Separators are skipped by their name prefix before HasDropDownItems is
                        ' read. A ToolStripSeparator has no such property, so the late-bound call
                        ' would fail on it.
                        If Strings.Left(mnuSec.Name, 18) <> "ToolStripSeparator" Then
                            If mnuSec.HasDropDownItems Then
                                For Each mnuTer As ToolStripMenuItem In mnuSec.DropDownItems
                                    If Not IsNothing(mnuTer.Tag) Then mnuTer.Text = Trad(mnuTer.Tag, mnuTer.Text, True)
                                Next
                            End If
                        End If
                    Next
                End If
            Next

            ' Translates top-level controls that have a Tag, and the controls inside any container
            ' whose name starts with "grp". Deeper nesting is not visited.
            For Each c In Me.Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text)
                If LCase(Strings.Left(c.name, 3)) = "grp" Then
                    For Each c2 In c.Controls
                        If c2.tag <> "" Then c2.text = Trad(c2.tag, c2.text)
                    Next
                End If
            Next
            ' Tooltips are copied after the menus are translated, so the toolbar shows the same
            ' language as the menu.
            tsbtnEditar.ToolTipText = mnuEditarModificar.Text
            tsbtnEliminar.ToolTipText = mnuEditarEliminar.Text
            tsbtnNou.ToolTipText = mnuEditarNou.Text

            ' The item order must match the index tests in xFiltre: pending, finished, dropped,
            ' all.
            comboFiltreImmob.Items.Clear()
            comboFiltreImmob.Items.Add(Trad("Pendents{ES}Pendientes", "Pendents"))
            comboFiltreImmob.Items.Add(Trad("Finalitzats{ES}Finalizados", "Finalitzats"))
            comboFiltreImmob.Items.Add(Trad("Baixa{ES}Baja", "Baixa"))
            comboFiltreImmob.Items.Add(Trad("Tots{ES}Todos", "Tots"))
            comboFiltreImmob.Text = comboFiltreImmob.Items(0)
            mPrimeraActivació = True

        Catch ex As Exception
            MsgBox(Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs xFiltre only on the first activation. Returning from the modal dialogs also activates
    ''' the form, but each of those paths already reloads on its own.
    ''' </summary>
    Private Sub frmAmortitzacions_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        Try
            If mPrimeraActivació Then
                mPrimeraActivació = False
                xFiltre()
            End If

        Catch ex As Exception
            MsgBox(Name & "_Activated" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Accions del Document Capçalera"

#Region "dgv1_CellEnter"
    ''' <summary>
    ''' Narrows the detail grid to the lines of the header now current, for example "ADACId = 15".
    ''' Because zCarregarDGV moves the current cell, this also runs after every reload that selects
    ''' a header.
    ''' </summary>
    Private Sub dgv1_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellEnter
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim acID As Long = dgv1.CurrentRow.Cells("ACId").Value
                BS_Detall.Filter = "ADACId = " & acID
            End If
        Catch ex As Exception
            MsgBox(Name & " DGV1_CellEnter" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "Nou Capçalera"

    ''' <summary>
    ''' Creates an empty header, shows it selected and opens its editor. CrearNouRegistre returns
    ''' the new id, or 0 when nothing was created, and in that case nothing else happens.
    ''' </summary>
    Private Sub xNou()
        Try
            Dim mClsAmortCap As New clsGwAmortCap
            Dim IdNou As Long
            With mClsAmortCap
                IdNou = .CrearNouRegistre(LaActual)
                If IdNou <> 0 Then
                    zCarregarDGV(IdNou, 0)
                    ' If the current filter hides the new header, the combo is switched to "all".
                    ' That change already reloads through comboFiltreImmob_SelectedValueChanged,
                    ' and the grid is then reloaded again with the new id so it becomes current.
                    If IsNothing(dgv1.CurrentRow) OrElse dgv1.CurrentRow.Cells("ACId").Value <> IdNou Then
                        comboFiltreImmob.SelectedIndex = 3
                        zCarregarDGV(IdNou, 0)
                    End If
                    ' The editor opens only when the new header is really current, so xEditar
                    ' cannot end up editing a different asset.
                    If Not IsNothing(dgv1.CurrentRow) AndAlso dgv1.CurrentRow.Cells("ACId").Value = IdNou Then xEditar()
                End If
            End With

        Catch ex As Exception
            MsgBox(Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub tsbtnNou_Click(sender As Object, e As EventArgs) Handles tsbtnNou.Click
        ' botonera con la +
        xNou()
    End Sub

    Private Sub mnuEditarNou_Click(sender As Object, e As EventArgs) Handles mnuEditarNou.Click
        xNou()
    End Sub


#End Region

#Region "Eliminar Capçalera"

    ''' <summary>
    ''' Deletes the current header after a confirmation whose default answer is No. It is refused
    ''' when Amortitzacio_Assentament reports posted amortizations for the asset. A header that
    ''' cannot be loaded (ACId 0) is ignored without a message.
    ''' </summary>
    Private Sub xEliminar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                Dim mAcId As Long = dgv1.CurrentRow.Cells("ACId").Value
                Dim mClsAmortCap As New clsGwAmortCap
                Dim mEliminat As Boolean

                With mClsAmortCap
                    .Carregar(LaActual, mAcId)
                    If .ACId <> 0 Then
                        If mClsAmortCap.Amortitzacio_Assentament(LaActual, mAcId) Then
                            MsgBox(Trad("No es pot eliminar el bé " & mAcId & " perquè té amortitzacions comptabilitzades{ES}No se puede eliminar el bién " & mAcId & " porqué tiene amortizaciones contabilizadas"))
                        Else
                            Dim Text As String
                            Text = Trad("Segur que voleu eliminar TOTA aquesta amortització ?{ES}Seguro que desea eliminar TODA esta amortización ?") & fCR(1)
                            ' The confirmation lists the id, document, description, supplier tax
                            ' id and acquisition value with the company currency symbol, so the
                            ' user can check they picked the right asset.
                            Text += "Num. " & mClsAmortCap.ACId & fCR(1) & mClsAmortCap.ACDocument & fCR(1) & mClsAmortCap.ACDescripcioBe & " " & mClsAmortCap.ACProveidorNIF & fCR(1) & Format(mClsAmortCap.ACValorAdquisicio, "#,0.00") & " " & LaActual.SímbolMoneda
                            If MsgBox(Text, vbYesNo + vbDefaultButton2) = vbYes Then
                                mEliminat = mClsAmortCap.Eliminar(LaActual)
                                ' After a successful delete the grid reloads with no id, so the
                                ' first row becomes current.
                                If mEliminat Then zCarregarDGV()
                            End If
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(Name & " btnEliminar_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub tsbtnEliminar_Click(sender As Object, e As EventArgs) Handles tsbtnEliminar.Click
        xEliminar()
    End Sub

    Private Sub mnuEditarEliminar_Click(sender As Object, e As EventArgs) Handles mnuEditarEliminar.Click
        xEliminar()
    End Sub
#End Region

#Region "xEditar"
    ''' <summary>
    ''' Opens the header editor modally for the current row, with a null id treated as 0. It then
    ''' disposes the dialog and reloads, reselecting the same header so the user returns to where
    ''' they were.
    ''' </summary>
    Private Sub xEditar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then

                If IsNothing(dgv1.CurrentRow) Then
                    mAcId = 0
                Else
                    mAcId = IIf(IsDBNull(dgv1.CurrentRow.Cells("ACId").Value), 0, dgv1.CurrentRow.Cells("ACId").Value)
                End If

                Dim Finestra As New frmAmortitzacio
                With Finestra
                    .mAcId = mAcId
                    .ShowDialog()
                End With
                Finestra.Dispose()
                zCarregarDGV(mAcId)
            End If
        Catch ex As Exception
            MsgBox("frmAmortitzacions.xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

    Private Sub tsbtnEditar_Click(sender As Object, e As EventArgs) Handles tsbtnEditar.Click
        xEditar()
    End Sub
    Private Sub dgv1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

    End Sub

    Private Sub dgv1_DoubleClick(sender As Object, e As System.EventArgs) Handles dgv1.DoubleClick
        xEditar()
    End Sub

#End Region

#Region "Accions del Document Detall"

    ''' <summary>
    ''' Opens the line editor for the current detail line. xEdit is passed through as mEditar:
    ''' xNouDet passes False for a line it has just created, and the other callers pass True. The
    ''' dialog refuses to open for a dropped asset.
    ''' </summary>
    Private Sub xEditarDet(xEdit As Boolean)

        Try
            If Not IsNothing(dgvDet.CurrentRow) Then
                ' Without a current header row the line id becomes 0, and mAcId keeps whatever
                ' value it held before.
                If IsNothing(dgv1.CurrentRow) Then
                    mAdId = 0
                Else
                    mAdId = IIf(IsDBNull(dgvDet.CurrentRow.Cells("ADId").Value), 0, dgvDet.CurrentRow.Cells("ADId").Value)
                    mAcId = IIf(IsDBNull(dgv1.CurrentRow.Cells("ACId").Value), 0, dgv1.CurrentRow.Cells("ACId").Value)
                End If
                Dim oAmortCap As New clsGwAmortCap
                With oAmortCap
                    .Carregar(LaActual, mAcId)
                    If .ACBaixa Then
                        MsgBox(Trad("No es pot crear ni editar una amortització d'un immobilitzat donat de baixa{ES}No se puede crear ni editar una amortización de un inmovilizado dado de baja"))
                        Exit Sub
                    End If
                End With

                Dim Finestra As New frmAmortitzacioDet
                With Finestra
                    .mAcId = mAcId
                    .mAdId = mAdId
                    .mEditar = xEdit
                    .ShowDialog()
                End With
                Finestra.Dispose()
                ' Reloads selecting both the header and the edited line.
                zCarregarDGV(mAcId, mAdId)

            End If
        Catch ex As Exception
            MsgBox("frmAmortitzacions.xEditar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' Runs for each cell, so every cell of an unposted line (ADAsdIdDet = 0) is painted yellow and
    ''' the whole row stands out.
    ''' </summary>
    Private Sub dgvDet_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvDet.CellFormatting
        Try
            If dgvDet.Rows(e.RowIndex).Cells("ADAsdIdDet").Value = 0 Then e.CellStyle.BackColor = Color.Yellow
        Catch ex As Exception
            MsgBox(Name & " dgvDet_CellFormatting" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub dgvDet_DoubleClick(sender As Object, e As System.EventArgs) Handles dgvDet.DoubleClick
        xEditarDet(True)
    End Sub

    ''' <summary>
    ''' Adds a line to the current header, which must not be dropped. A new line is refused while
    ''' the header's latest line, taken by ADID, has not been posted. The record is created with a
    ''' start date, the editor opens, and the record is removed again if the user left its date
    ''' empty.
    ''' </summary>
    Private Sub xNouDet()

        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                mAcId = IIf(IsDBNull(dgv1.CurrentRow.Cells("ACId").Value), 0, dgv1.CurrentRow.Cells("ACId").Value)
                If mAcId <> 0 Then
                    If dgv1.CurrentRow.Cells("xACBaixa").Value = False Then

                        Dim mClsAmortDet As New clsGWAmortDet
                        Dim mClsAmortCap As New clsGwAmortCap
                        Dim IdNou As Long
                        With mClsAmortDet
                            Dim oAmortDet As New clsGWAmortDet
                            oAmortDet = mClsAmortCap.UltimaAmortitzacio(LaActual, mAcId, "ADID")
                            ' A header with no lines returns an object whose ADId is 0. That skips
                            ' this check, and the start date is then taken from the header below.
                            If oAmortDet.ADId <> 0 Then
                                If oAmortDet.ADAsdIdDet = 0 Then
                                    MsgBox(Trad("No es pot crear una amortització si l'anterior no ha estat comptabilitzada{ES}No se puede crear una amortización si la anterior no ha sido contabilizada"))
                                    Exit Sub
                                End If
                            End If
                            IdNou = .CrearNouRegistre(LaActual, mAcId)
                            If IdNou <> 0 Then
                                ' The reload makes this header current, which filters the detail
                                ' grid to it. With lines sorted by descending ADId, the current
                                ' detail row is then the line just created.
                                zCarregarDGV(mAcId, 0)
                                Dim AdId0 As Long = dgvDet.CurrentRow.Cells("ADId").Value
                                .Carregar(LaActual, AdId0)

                                mClsAmortCap.Carregar(LaActual, .ADACId)
                                ' Each new line starts the day after the previous line's date. For
                                ' example, a previous line dated 30 June gives a start of 1 July.
                                ' The first line of a header starts on the header's amortization
                                ' start date.
                                If oAmortDet.ADId <> 0 Then
                                    .ADDataInici = oAmortDet.ADData.AddDays(1)
                                Else
                                    .ADDataInici = mClsAmortCap.ACIniciAmortitzacio
                                End If

                                .Desar(LaActual)

                                xEditarDet(False)
                                ' The line is read again by its id after the dialog closes. If its
                                ' date is still the empty-date value, the user abandoned it and
                                ' the placeholder is deleted.
                                .Carregar(LaActual, IdNou)
                                If .ADData = pbDataBuida Then .Eliminar(LaActual)
                                zCarregarDGV()
                            End If
                        End With
                    Else
                        MsgBox(Trad("No es pot crear una amortització d'un immobilitzat donat de baixa{ES}No se puede crear una amortización de un inmovilizado dado de baja"))
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " btnNou_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tsbtnNouDet.Click
        xNouDet()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles tsbtnEditarDet.Click
        xEditarDet(True)
    End Sub

    ''' <summary>
    ''' Deletes a line after confirmation. Only the header's latest line, by ADid, can go, and only
    ''' when it has no posting (ADAsdIdDet &lt;= 0, which also lets imported lines marked -1
    ''' through). The asset must be neither dropped nor finished. Those flags come from the current
    ''' header row, which matches because the detail grid is filtered to that header.
    ''' </summary>
    Private Sub xEliminarDet()

        Try
            If Not IsNothing(dgvDet.CurrentRow) Then
                Dim mAdId As Long = dgvDet.CurrentRow.Cells("ADId").Value
                Dim mClsAmortDet As New clsGWAmortDet
                Dim mClsAmortDetParam As New clsGWAmortDet
                Dim mClsAmortCap As New clsGwAmortCap

                With mClsAmortDet
                    .Carregar(LaActual, mAdId)
                    If .ADId <> 0 Then
                        If dgv1.CurrentRow.Cells("xACBaixa").Value = False And dgv1.CurrentRow.Cells("xACFinalitzada").Value = False Then
                            Dim Text As String
                            Text = Trad("Segur que voleu eliminar TOTA aquesta amortització ?{ES}Seguro que desea eliminar TODA esta amortización ?") & fCR(1)
                            Text += "Num. " & .ADId & fCR(1) & .ADData & fCR(1) & .ADObservacio & Format(.ADImport, "#,0.00") & " " & LaActual.SímbolMoneda
                            If MsgBox(Text, vbYesNo + vbDefaultButton2) = vbYes Then
                                mClsAmortDetParam = mClsAmortCap.UltimaAmortitzacio(LaActual, dgvDet.CurrentRow.Cells("ADACId").Value, "ADid")
                                ' ADACId is tested as a number, so 0 (no latest line found) ends
                                ' the delete without any message.
                                If mClsAmortDetParam.ADACId Then
                                    If mClsAmortDetParam.ADId = mAdId Then
                                        If mClsAmortDetParam.ADAsdIdDet <= 0 Then
                                            If mClsAmortDet.Eliminar(LaActual) Then
                                                zCarregarDGV(0, 0)
                                            End If
                                        Else
                                            MsgBox(Trad("No es pot eliminar una amortització si té assentaments{ES}No se puede eliminar una amortizacion si tiene asientos"))
                                        End If
                                    Else
                                        MsgBox(Trad("No es pot eliminar una amortització si n'hi han de posteriors{ES}No se puede eliminar una amortizacion si hay de posteriores"))
                                    End If
                                End If
                            End If
                        Else
                            MsgBox(Trad("No es pot eliminar una amortització d'un immobilitzat finalitzat o donat de baixa{ES}No se puede eliminar una amortización de un inmovilizado finalizado o dado de baja"))
                        End If
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(Name & " btnEliminar_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles tsbtnEliminarDet.Click
        xEliminarDet()
    End Sub

    ''' <summary>
    ''' Proposes a new amortization at a date the user types for every selected header, or for the
    ''' current one if none are selected. The checks run in this order: no selected asset finished
    ''' or dropped, a valid date inside the accounting year, the handling of unposted lines, and a
    ''' date later than each asset's last line or its start. Only after all of them does it create
    ''' the lines through CrearNovaAmortitzacio.
    ''' </summary>
    Private Sub btAmortitzacions_Click(sender As Object, e As EventArgs) Handles btAmortitzacions.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub

            Dim xBaixa As Boolean
            Dim pDia As String
            Dim pData As Date
            Dim Resposta As String
            Dim qSQL As String
            xBaixa = False

            ' Cancelling the InputBox returns an empty string and ends here. The box suggests
            ' today's date.
            pDia = InputBox("Data d'amortització", "Proposta d'amortització " & LaActual.AnyInici, Today)
            If pDia = "" Then Exit Sub

            If dgv1.SelectedRows.Count = 0 Then
                dgv1.CurrentRow.Selected = True
            End If

            Dim mClsAmortDet As New clsGWAmortDet
            Dim mClsAmortDetDel As New clsGWAmortDet
            Dim mClsAmortCap As New clsGwAmortCap

            Resposta = Trad("S'han eliminat les amortitzacions pendents de comptabilitzar dels bens {ES}Se han eliminado las amortizaciones pendientes de contabilizar de los bienes ")
            For Each mRow As DataGridViewRow In dgv1.SelectedRows
                mClsAmortCap.Carregar(LaActual, mRow.Cells("ACId").Value)
                If mClsAmortCap.ACBaixa Or mClsAmortCap.ACFinalitzada Then
                    MsgBox(Trad("Hi ha algun immobilitzat seleccionat que esta finalitzat o donat de baixa{ES}Hay algún inmovilizado seleccionado que esta finalizado o dado de baja"))
                    Exit Sub
                End If
            Next mRow

            If IsDate(pDia) Then
                pData = CDate(pDia)
                If LaActual.ÉsExercici(pData) = False Then
                    MsgBox(Trad(8.014, "La data és fora de l'exercici"))
                    Exit Sub
                End If
                mConn2 = New OleDbConnection(LaActual.CadenaConnexió)
                mConn2.Open()
                Dim mDtGuia As New DataTable
                Dim mDaGuia As New OleDbDataAdapter
                ' Looks for unposted lines across all assets, not only the selected ones. The user
                ' either deletes them all so they are generated again, or the whole action is
                ' cancelled.
                qSQL = "SELECT AmortDet.* FROM AmortDet Where ADAsdIdDet=0 "
                mDaGuia = New OleDbDataAdapter(qSQL, mConn2)
                mDtGuia = New DataTable
                mDaGuia.Fill(mDtGuia)
                If mDtGuia.Rows.Count > 0 Then
                    Resposta = Trad("Hi han amortitzacions pendents de comptabilitzar, vols borrar-les i generar-les de nou?{ES}Hay amortizaciones pendientes de contabilizar, quieres eliminarlas y generarlas de nuevo?")
                    If MsgBox(Resposta, vbYesNo + vbDefaultButton2) = vbYes Then
                        ' These deletions happen before the per-asset date checks below, so if a
                        ' check then rejects the date, the deleted lines stay deleted.
                        For Each Fila As DataRow In mDtGuia.Rows
                            mClsAmortDetDel.Carregar(LaActual, CLng(Fila("ADid").ToString))
                            mClsAmortDetDel.Eliminar(LaActual)
                        Next
                    Else
                        mConn2.Close()
                        Exit Sub
                    End If
                End If
                mConn2.Close()

                'Comprovant que les no tinguin d'amortitzacions amb una data igual o superior
                For Each mRow As DataGridViewRow In dgv1.SelectedRows
                    mClsAmortDet = mClsAmortCap.UltimaAmortitzacio(LaActual, mRow.Cells("ACId").Value, "ADID")
                    mClsAmortCap.Carregar(LaActual, mRow.Cells("ACId").Value)
                    If mClsAmortDet.ADId <> 0 Then
                        ' The proposed date must be strictly later. For example, with a last line
                        ' on 30 June, 30 June is rejected and 1 July is accepted. A header without
                        ' lines compares against its amortization start date in the same way.
                        If pData <= mClsAmortDet.ADData Then
                            MsgBox(Trad("El immobilitzat {ES}El immobilizado ") & mClsAmortDet.ADACId & Trad(" ja té una amortització amb una data igual o superior a la proposada{ES} ya tiene una amortización con fecha igual o superior a la propuesta"))
                            Exit Sub
                        End If
                    Else
                        If pData <= mClsAmortCap.ACIniciAmortitzacio Then
                            MsgBox(Trad("El immobilitzat {ES}El immobilizado ") & mClsAmortCap.ACId & Trad(" té una data d'inici d'amortització igual o superior a la proposada{ES} tiene una fecha de incio de amortización igual o superior a la propuesta"))
                            Exit Sub
                        End If
                    End If
                Next mRow
            Else
                MsgBox(Trad("Data incorrecta{ES}Fecha incorrecta"))
                Exit Sub
            End If

            For Each mRow As DataGridViewRow In dgv1.SelectedRows
                mClsAmortCap.Carregar(LaActual, mRow.Cells("ACId").Value)
                If Not mClsAmortCap.ACBaixa And Not mClsAmortCap.ACFinalitzada Then
                    mClsAmortCap.CrearNovaAmortitzacio(LaActual, pData)
                End If
            Next mRow
            zCarregarDGV()
        Catch ex As Exception
            ' Closing an OleDbConnection that is already closed has no effect, so this is harmless
            ' when the error happened before it was opened.
            mConn2.Close()
            MsgBox(Name & " btAmortitzacions_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Diversos"
    Private Sub mnuRefrescar_Click(sender As Object, e As EventArgs) Handles mnuRefrescar.Click
        zCarregarDGV()
    End Sub

    ''' <summary>
    ''' Opens the posting dialog modally, then reloads so the changes made there show in both grids.
    ''' </summary>
    Private Sub btAssentaments_Click(sender As Object, e As EventArgs) Handles btAssentaments.Click
        Dim Finestra As New frmAmortitzacioCtb
        Finestra.ShowDialog()
        Finestra.Dispose()
        zCarregarDGV()
    End Sub

    Private Sub dgv1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles dgv1.RowPrePaint

    End Sub
#End Region

#Region "Llistats"
    Private Sub mnuLlistatGeneral_Click(sender As Object, e As EventArgs) Handles mnuLlistatGeneral.Click
        Dim frm As New frmAmortitzacioLlistatGeneral
        frm.ShowDialog()
        frm.Dispose()
    End Sub

#End Region

#Region "La Comobo de filtres"

    ''' <summary>
    ''' Fires for user choices and also when xNou changes the index in code. Either way it rebuilds
    ''' the WHERE clause and reloads.
    ''' </summary>
    Private Sub comboFiltreImmob_SelectedValueChanged(sender As Object, e As EventArgs) Handles comboFiltreImmob.SelectedValueChanged
        xFiltre()
    End Sub
#End Region

    ''' <summary>
    ''' Fills the temporary AmortDetall table with one row per asset, then opens the AmortAnualResum
    ''' report on that temporary database. xAgrupat is passed to the report as pAgrupat: the menu
    ''' handler for grouping by fixed-asset account passes True, the ungrouped one passes False.
    ''' </summary>
    Private Sub zLlistatResum(xAgrupat As Boolean)
        Dim mConn As OleDbConnection = Nothing
        Dim mDA As OleDbDataAdapter
        Dim mDT As DataTable
        Dim Sql As String
        Dim SqlDetall As String = ""
        Dim SqlIns As String
        Dim _ACId As Long
        Dim _ACDocument As String = ""
        Dim _ACData As Date
        Dim _ACProveidorNom As String = ""
        Dim _ACDescripcioBe As String = ""
        Dim _ACBaixa As Boolean
        Dim _ACFinalitzada As Boolean
        Dim _ACValorAdquisicio As Double
        Dim _ACCompteImmob As String = ""
        Dim _ACDescripcioImmob As String
        Dim _ACTotalAmortitzat As Double
        Dim _ACPercentAnual As Single
        Dim _SumaAnterior As Double
        Dim Ant(6) As Double

        Try
            LaTemporal.CreaDbTemporal()
            LaTemporal.AmortDetall_BuidariObrir()
            mDA = New OleDbDataAdapter
            mDT = New DataTable

            Dim mClsCompte As New clsGwCompte
            mConn = New OleDbConnection(LaActual.CadenaConnexióReadOnly)
            mConn.Open()
            ' Ordering by ACId keeps all the lines of one asset together. The loop writes an
            ' asset's row when the ACId changes, and writes the last asset once more after the
            ' loop.
            Sql = "SELECT AmortCap.*, AmortDet.* FROM AmortCap LEFT JOIN AmortDet ON AmortCap.ACId = AmortDet.ADACId Order by ACId, ADData"
            mDA = New OleDbDataAdapter(Sql, mConn)
            mDA.Fill(mDT)
            Dim xACId As Long = 0

            For Each Fila As DataRow In mDT.Rows
                ' The row for the previous asset is inserted before this asset's fields and
                ' account are loaded. That keeps mClsCompte.ComDescripció describing the asset
                ' being written, not the next one.
                If Fila("ACId") <> xACId Then
                    If xACId <> 0 Then
                        SqlDetall = "Insert into AmortDetall (ACId, ACDocument, ACData , ACProveidorNom, ACDescripcioBe, ACBaixa, ACFinalitzada, ACValorAdquisicio, ACCompteImmob, ACDescripcioImmob,ACTotalAmortitzat, ACPercentAnual, SumaAnterior, Any1, Any2, Any3, Any4, Any5, Any6, Any7)" &
                                         " Values (" & xACId & ", " & aSqlString(_ACDocument, False) &
                                   ", " & aSqlDate(_ACData, True) & ", " &
                                   aSqlString(_ACProveidorNom, False) &
                                   ", " & aSqlString(_ACDescripcioBe, False) &
                                   ", " & aSqlBoolean(_ACBaixa) &
                                   ", " & aSqlBoolean(_ACFinalitzada) &
                                   ", " & aSqlPunt(_ACValorAdquisicio) &
                                   ", " & aSqlString(_ACCompteImmob, False) &
                                   ", " & aSqlString(mClsCompte.ComDescripció, False) &
                                   ", " & aSqlPunt(_ACTotalAmortitzat) &
                                   ", " & aSqlPunt(_ACPercentAnual) &
                                   ", " & aSqlPunt(_SumaAnterior) &
                                    ", " & aSqlPunt(Ant(6)) &
                                    ", " & aSqlPunt(Ant(5)) &
                                    ", " & aSqlPunt(Ant(4)) &
                                    ", " & aSqlPunt(Ant(3)) &
                                    ", " & aSqlPunt(Ant(2)) &
                                    ", " & aSqlPunt(Ant(1)) &
                                    ", " & aSqlPunt(Ant(0)) & ")"
                        Dim mInsert As New OleDbCommand(SqlDetall, LaTemporal.Connexió)
                        Dim mRegistres As Long = mInsert.ExecuteNonQuery
                    End If
                    xACId = Fila("ACId")
                    _ACDocument = Fila("ACDocument") & ""
                    If Not IsDBNull(Fila("ACData")) Then _ACData = Fila("ACData") Else _ACData = Nothing
                    _ACProveidorNom = Fila("ACProveidorNom") & ""
                    _ACDescripcioBe = Fila("ACDescripcioBe") & ""
                    _ACBaixa = Fila("ACBaixa")
                    _ACFinalitzada = Fila("ACFinalitzada")
                    _ACValorAdquisicio = Fila("ACValorAdquisicio")
                    _ACCompteImmob = Fila("ACCompteImmob") & ""
                    ' Loads the asset's fixed-asset account so its description goes into
                    ' ACDescripcioImmob when the row is written.
                    mClsCompte.Carregar(LaActual, _ACCompteImmob)
                    _ACTotalAmortitzat = Fila("ACTotalAmortitzat")
                    _ACPercentAnual = Fila("ACPercentAnual")
                    ' Resets the accumulators for each asset so no import carries over to the next
                    ' one.
                    _SumaAnterior = 0
                    For I As Integer = 0 To 6
                        Ant(I) = 0
                    Next
                End If
                ' A header without lines comes from the LEFT JOIN with a null ADImport and gets no
                ' amounts.
                If Not IsDBNull(Fila("ADImport")) Then
                    ' The bucket is how many years the line's date lies before the year of the
                    ' accounting year's end. For example, a line three years before goes into
                    ' Ant(3), which is written as Any4. The current year is Ant(0), written as
                    ' Any7. Lines seven or more years back are added to SumaAnterior.
                    Dim quin As Integer = Year(LaActual.DataFi) - Year(Fila("ADdata"))
                    If quin < 7 Then
                        Ant(quin) += Fila("ADImport")
                    Else
                        _SumaAnterior += Fila("ADImport")
                    End If
                End If

            Next
            If xACId <> 0 Then
                SqlDetall = "Insert into AmortDetall (ACId, ACDocument, ACData , ACProveidorNom, ACDescripcioBe, ACBaixa, ACFinalitzada, ACValorAdquisicio, ACCompteImmob, ACDescripcioImmob,ACTotalAmortitzat, ACPercentAnual, SumaAnterior, Any1, Any2, Any3, Any4, Any5, Any6, Any7)" &
                                  " Values (" & xACId & ", " & aSqlString(_ACDocument, False) &
                                   ", " & aSqlDate(_ACData, True) & ", " &
                                   aSqlString(_ACProveidorNom, False) &
                                   ", " & aSqlString(_ACDescripcioBe, False) &
                                   ", " & aSqlBoolean(_ACBaixa) &
                                   ", " & aSqlBoolean(_ACFinalitzada) &
                                   ", " & aSqlPunt(_ACValorAdquisicio) &
                                   ", " & aSqlString(_ACCompteImmob, False) &
                                   ", " & aSqlString(mClsCompte.ComDescripció, False) &
                                   ", " & aSqlPunt(_ACTotalAmortitzat) &
                                   ", " & aSqlPunt(_ACPercentAnual) &
                                   ", " & aSqlPunt(_SumaAnterior) &
                                   ", " & aSqlPunt(Ant(6)) &
                                    ", " & aSqlPunt(Ant(5)) &
                                    ", " & aSqlPunt(Ant(4)) &
                                    ", " & aSqlPunt(Ant(3)) &
                                    ", " & aSqlPunt(Ant(2)) &
                                    ", " & aSqlPunt(Ant(1)) &
                                    ", " & aSqlPunt(Ant(0)) & ")"
                Dim mInsert As New OleDbCommand(SqlDetall, LaTemporal.Connexió)
                Dim mRegistres As Long = mInsert.ExecuteNonQuery
            End If
            mConn.Close()
            mConn.Dispose()
            ' The temporary database connection is closed before the report opens that file.
            LaTemporal.Connexió.Close()

            'Tot correcte
            Dim frmC As New frmCrViewer
            Dim tableLogonInfos As TableLogOnInfos = New TableLogOnInfos
            Dim mCI As New ConnectionInfo
            Me.Cursor = Cursors.WaitCursor

            ' Only the database name is set, so every report table is pointed at the temporary
            ' file just filled.
            With mCI
                .DatabaseName = LaTemporal.Camí
            End With

            frmC.mCryRpt.Load(Application.StartupPath & "\" & "AmortAnualResum.rpt")
            Dim tableLogonInfo As New TableLogOnInfo
            For Each rTable In frmC.mCryRpt.Database.Tables
                tableLogonInfo = rTable.LogOnInfo
                tableLogonInfo.ConnectionInfo = mCI
                rTable.ApplyLogOnInfo(tableLogonInfo)
            Next

            PasParamCR(frmC.mCryRpt, "pNomEmpresa", LaActual.Nom)
            PasParamCR(frmC.mCryRpt, "pDataImpressio", Today)
            ' The report receives the year the accounting year ends, the same year the buckets
            ' above were counted from.
            PasParamCR(frmC.mCryRpt, "pAnyFinal", LaActual.DataFi.Year)
            PasParamCR(frmC.mCryRpt, "pIdioma", LaActual.Idioma)
            PasParamCR(frmC.mCryRpt, "pAgrupat", xAgrupat)

            With frmC.CrystalReportViewer1
                .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
                .ReportSource = frmC.mCryRpt
                .Refresh()
            End With
            frmC.Text = frmC.Text & ":  " & Me.Text
            ' The viewer opens without blocking this form, and its caption gets this form's title
            ' appended.
            frmC.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If mConn IsNot Nothing Then mConn.Close()
            If LaTemporal.Connexió IsNot Nothing Then LaTemporal.Connexió.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub AgrupatPerCompteDimmobilitzatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgrupatPerCompteDimmobilitzatToolStripMenuItem.Click
        zLlistatResum(True)
    End Sub

    Private Sub SenseAgruparToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SenseAgruparToolStripMenuItem.Click
        zLlistatResum(False)
    End Sub

    ''' <summary>
    ''' Replaces every asset and line with those of an earlier accounting file that the user
    ''' chooses. This is allowed only while no line in the current data has a posting (ADAsdIdDet
    ''' &gt; 0 counts 0). The two deletes, two copies and the re-marking run in one transaction that
    ''' is committed at the end.
    ''' </summary>
    Private Sub mnuImportarAmortExerciciAnterior_Click(sender As Object, e As EventArgs) Handles mnuImportarAmortExerciciAnterior.Click
        mConn = New OleDbConnection(LaActual.CadenaConnexió)
        mConn.Open()

        Dim SqlGuia As String = "SELECT Count(ADId) AS xQuants FROM AmortDet WHERE ADAsdIdDet > 0"
        Dim mComandGuia As New OleDbCommand(SqlGuia, mConn)
        Dim LligaCmd As Long = mComandGuia.ExecuteScalar
        Dim ActualSQL As String
        Dim ActualOLE As OleDbCommand
        Dim Resultat As Long
        Try
            'Comprovem que no hi hagin immobilitzats amb assentaments
            If LligaCmd = 0 Then
                Dim Text As String = Trad("S'eliminaran tots els immobilitzats i totes les amortitzacions de la comptabilitat actual, vols seguir?{ES}Se eliminaran todos los inmovilizados y todas las amortizaciones de la contabilidat actual, quieres seguir?")
                If MsgBox(Text, vbYesNo + vbDefaultButton2) = vbYes Then
                    MsgBox(Trad("Seleccioneu la comptabilitat anterior{ES}Seleccione la contabilidad anterior"))
                    Dim clsCtb = New clsGwComptabilitat

                    With OpenFileDialog1
                        Dim nICF As String
                        .FileName = ""
                        .DefaultExt = "mdb"
                        .InitialDirectory = LaActual.CarpetaUbicació
                        .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
                        .FilterIndex = 1
                        If .ShowDialog() = DialogResult.OK Then
                            Me.Cursor = Cursors.WaitCursor
                            nICF = .FileName


                            Dim Tx As OleDbTransaction = mConn.BeginTransaction()
                            ActualSQL = "delete from AmortCap"
                            ActualOLE = New OleDbCommand(ActualSQL, mConn, Tx)
                            Resultat = ActualOLE.ExecuteNonQuery

                            ActualSQL = "delete from AmortDet"
                            ActualOLE = New OleDbCommand(ActualSQL, mConn, Tx)
                            Resultat = ActualOLE.ExecuteNonQuery

                            ' Access SQL's IN clause names the target and source database files.
                            ' Single quotes in the paths are doubled so the quoted literal stays
                            ' intact. Rows are copied with their own ids, so each ADACId still
                            ' points at its copied header.
                            ActualSQL = "insert into AmortCap in '" & Replace(LaActual.Camí, "'", "''") & "' select AmortCap.* from AmortCap in '" & Replace(nICF, "'", "''") & "'"
                            ActualOLE = New OleDbCommand(ActualSQL, mConn, Tx)
                            Resultat = ActualOLE.ExecuteNonQuery

                            ActualSQL = "insert into AmortDet in '" & Replace(LaActual.Camí, "'", "''") & "' select AmortDet.* from AmortDet in '" & Replace(nICF, "'", "''") & "'"
                            ActualOLE = New OleDbCommand(ActualSQL, mConn, Tx)
                            Resultat = ActualOLE.ExecuteNonQuery

                            ' Lines that were posted in the earlier file are marked -1. The > 0
                            ' count above does not see them, the = 0 searches for unposted lines
                            ' skip them, and xEliminarDet can still delete them.
                            ActualSQL = "update AmortDet set ADAsdIdDet = -1 where ADAsdIdDet <> 0"
                            ActualOLE = New OleDbCommand(ActualSQL, mConn, Tx)
                            Resultat = ActualOLE.ExecuteNonQuery
                            Tx.Commit()

                            mConn.Close()
                            mConn.Dispose()
                            zCarregarDGV()
                            Me.Cursor = Cursors.Default

                        End If
                    End With
                Else
                    Exit Sub
                End If
            Else
                MsgBox(Trad("No es pot importar la informació de l'exercici anterior si hi ha amortitzacions amb assentaments creats{ES}No se puede importar la información del ejercicio anterior si hay amortizaciones con asientos creadas"))
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Name & "mnuImportarAmortExerciciAnterior" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Whether the import succeeded, failed or was cancelled, the connection opened for it
            ' is closed here.
            If mConn.State <> ConnectionState.Closed Then mConn.Close()
        End Try

    End Sub
End Class
