''' <summary>
''' Lets the user pick one receivable (ccCartera row) of a single client from those whose
''' CarSituació is 'C' or 'D', optionally narrowed to one payment form, and hands its CarId back
''' through pbTriat. The caller sets mFacClient before the form is shown. Load restores the saved
''' geometry, fills the payment-form combo and translates captions. The first Activated then loads
''' the account description and the grid through zCarregarDGV. Accept or double-click stores the
''' current row's CarId in pbTriat and closes, while Cancel stores 0.
''' </summary>
Public Class frmCCTriaEfecteImpagat
    ''' <summary>
    ''' Client code used both to load the account and as the query's FacClient parameter, so it must
    ''' be set before the first activation; Nothing is sent to the query as an empty string.
    ''' </summary>
    Public mFacClient As String
    ''' <summary>
    ''' One-shot guard: set in Load and cleared on the first Activated, so later activations, such
    ''' as regaining focus, do not reload the grid.
    ''' </summary>
    Private mPrimeraActivació As Boolean

    Private Sub Me_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Dim compte As clsGwCompte

        ' Activated fires every time the form gets focus, so the flag keeps the loading to the
        ' first activation, after the caller has set mFacClient.
        If mPrimeraActivació Then
            mPrimeraActivació = False

            compte = New clsGwCompte
            compte.Carregar(LaActual, mFacClient, Nothing)
            lblFacClient.Text = mFacClient
            lblComDescripció.Text = compte.ComDescripció
            zCarregarDGV()

        End If
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores position and size under the form name so the FormSetting* calls in Load can
        ' restore them next time.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        ' Each FormSetting* call gets the form name, a default (10, 10, 800, 400) and two further
        ' limits taken from MinimumSize or from pbfrmMenúGeneral's size.
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
        Me.Width = FormSettingWidth(Me.Name, 800, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
        Me.Height = FormSettingHeight(Me.Name, 400, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

        comboForPag.Items.Clear()
        ' This "all" entry must stay at index 0, because zCarregarDGV compares the combo text with
        ' Items(0) to decide whether to filter by payment form.
        comboForPag.Items.Add(Trad("Totes{ES}Todas", "Totes"))
        Dim arrFP As String()
        arrFP = LaActual.ccEfectesForPags
        ' When ccEfectesForPags is Nothing the combo holds only the "all" entry, so no filter can
        ' be chosen.
        If Not arrFP Is Nothing Then
            For Each s In arrFP
                comboForPag.Items.Add(s)
            Next
        End If
        ' Selecting item 0 makes the first load unfiltered.
        comboForPag.Text = comboForPag.Items(0)

        mPrimeraActivació = True
        Me.Text = Trad(Me.Tag, Me.Text)

        ' i també els literals
        Dim ctl As Object
        ' Controls with a non-empty Tag get their text through Trad. Children are visited only one
        ' level down, inside containers whose names start with grp or pan in any case. Deeper
        ' nesting is not reached.
        For Each ctl In Me.Controls
            If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
            If LCase(Strings.Left(ctl.name, 3)) = "grp" Or LCase(Strings.Left(ctl.name, 3)) = "pan" Then
                For Each subCtl As Object In ctl.Controls
                    If subCtl.tag <> "" Then subCtl.text = Trad(subCtl.tag, subCtl.text)
                Next
            End If
        Next


    End Sub
    ''' <summary>
    ''' Builds a parameterised OleDb query, fills a DataTable, binds it through BS_DGV to both dgv1
    ''' and BN_DGV, then lays out the columns.
    ''' </summary>
    Private Sub zCarregarDGV()
        Dim qSQL As String
        Dim qWhere As String
        Dim Adaptador As OleDb.OleDbDataAdapter
        Dim Taula1 As DataTable
        Dim PrimaryKeyColumn(0) As DataColumn
        Dim cn As OleDb.OleDbConnection
        Dim sFormaPaga As String = Nothing
        Try

            ' Only receivables in situation C or D are offered.
            qWhere = "(ccCartera.CarSituació = 'C' Or ccCartera.CarSituació = 'D')"
            If comboForPag.Text <> comboForPag.Items(0) Then
                ' Concatenating '' turns a Null CarFormaPaga into text so the comparison is
                ' textual. The value is the combo text's first two characters, trimmed, so an item
                ' "AB xyz" gives "AB".
                qWhere = qWhere & " And (ccCartera.CarFormaPaga)&'' = ?"
                sFormaPaga = Trim(Strings.Left(comboForPag.Text, 2))
            End If
            ' OleDb binds ? placeholders by position, so the payment-form parameter must be added
            ' before FacClient, just as its placeholder comes first here.
            qWhere = qWhere & " And FacClient = ?"
            cn = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            cn.Open()

            ' 3.- Carreguem les dades en un datatable i el seu corresponent
            '     dataadapter, primaryKey i bindingSource
            qSQL = "SELECT ccCartera.*, ccFactures.*, ccCobrCap.CobrCapCaixa, ccDescCap.DescCapCaixa"
            ' Outer joins keep receivables that have no collection or remittance, leaving
            ' CobrCapCaixa and DescCapCaixa null. A receivable linked to several collection
            ' details appears once per detail.
            qSQL = qSQL & " FROM ccDescCap RIGHT JOIN (ccCobrCap RIGHT JOIN (ccFactures LEFT JOIN (ccDescDet RIGHT JOIN (ccCartera LEFT JOIN ccCobrDet ON ccCartera.CarId = ccCobrDet.CobrDetEfecte) ON ccDescDet.DescDetEfecte = ccCartera.CarId) ON ccFactures.FacId = ccCartera.CarFactura) ON ccCobrCap.CobrCapId = ccCobrDet.CobrDetCobrament) ON ccDescCap.DescCapId = ccDescDet.DescDetRemesa "
            qSQL = qSQL & " Where " & qWhere & " Order by CarVenciment"

            Adaptador = New OleDb.OleDbDataAdapter(qSQL, cn)
            ' Added only when the payment-form placeholder was added above, keeping placeholder
            ' and parameter counts equal.
            If sFormaPaga IsNot Nothing Then Adaptador.SelectCommand.Parameters.AddWithValue("@FormaPaga", sFormaPaga)
            Adaptador.SelectCommand.Parameters.AddWithValue("@FacClient", If(mFacClient, ""))
            Taula1 = New DataTable
            Adaptador.Fill(Taula1)
            ' Sorted by due date both in SQL and on the view the BindingSource uses.
            Taula1.DefaultView.Sort = "CarVenciment"
            BS_DGV.DataSource = Taula1
            ' aquest filtre evita un bug del vs 2012
            BS_DGV.Filter = ""

            ' 5.- Configurem el BindingNavigator per treballar amb el dgv
            With BN_DGV
                ' The grid is for selection only, so the navigator offers no add or delete.
                .DeleteItem.Visible = False
                .AddNewItem.Visible = False
                .BindingSource = BS_DGV
            End With

            ' 6.- Associem les dades del DataGridview amb el
            '     bindingSource
            dgv1.ReadOnly = True
            ' Binding to BS_DGV auto-generates a column for every field of ccCartera.*,
            ' ccFactures.* and the two Caixa fields; the loop at the end hides the unwanted ones.
            dgv1.DataSource = BS_DGV

            dgv1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' n grows by one before each block, so display order follows block order. Each named
            ' column must exist in the result, or the access throws and the Catch reports it.
            Dim n As Integer = 0   ' aquesta n és per poder reordenar amb  facilitat l'ordre de les columnes

            With dgv1.Columns("FacSerie")
                .DisplayIndex = n
                .HeaderText = "Serie"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 50
            End With

            n += 1
            With dgv1.Columns("FacNúmero")
                .DisplayIndex = n
                .HeaderText = "Factura Nº"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Format "0" shows the number with no decimals.
                .DefaultCellStyle.Format = "0"
                .Width = 75
            End With

            n += 1
            With dgv1.Columns("CarFacturaEfecte")
                .DisplayIndex = n
                .HeaderText = "lin."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0"
                .Width = 40
            End With


            n += 1
            With dgv1.Columns("FacData")
                .DisplayIndex = n
                .HeaderText = Trad(8, "Data")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With

            n += 1
            With dgv1.Columns("CarVenciment")
                .DisplayIndex = n
                .HeaderText = Trad(80, "Venciment")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With

            n += 1
            With dgv1.Columns("CarImport")
                .DisplayIndex = n
                .HeaderText = Trad(11, "Import")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
            End With

            n += 1
            With dgv1.Columns("CarImportDivisa")
                .DisplayIndex = n
                .HeaderText = Trad(11, "Import") + " divisa"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
                ' Shown only when LaActual.OpcióDivisa is true.
                .Visible = LaActual.OpcióDivisa
            End With

            n += 1
            With dgv1.Columns("CarFormaPaga")
                .DisplayIndex = n
                .HeaderText = "FP"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 23
            End With


            n += 1
            With dgv1.Columns("CarSituació")
                .DisplayIndex = n
                .HeaderText = "Sit"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 23
            End With

            n += 1
            With dgv1.Columns("CarDataSituació")
                .DisplayIndex = n
                .HeaderText = Trad("Data situació{ES}Fecha situación")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With

            n += 1
            With dgv1.Columns("CarObservacions")
                .DisplayIndex = n
                .HeaderText = Trad(82, "Observacions")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 200
            End With


            n += 1
            With dgv1.Columns("CarIbanPrefix")
                .DisplayIndex = n
                .HeaderText = "IBAN"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
            End With

            n += 1
            With dgv1.Columns("CarCCBanc")
                .DisplayIndex = n
                .HeaderText = "C.C. " + Trad(81, "Banc")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 135
            End With

            n += 1
            With dgv1.Columns("CarBic")
                .DisplayIndex = n
                .HeaderText = "BIC"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 92
            End With

            n += 1
            ' Kept but hidden, because btnAcceptar reads the selected row's CarId.
            With dgv1.Columns("CarId")
                .DisplayIndex = n
                .Visible = False
            End With

            For Each c As DataGridViewColumn In dgv1.Columns
                If c.DisplayIndex <= n Then
                    c.HeaderCell.Style.ForeColor = Color.Navy
                Else
                    c.Visible = False
                End If
            Next

            cn.Close()
            cn.Dispose()
        Catch ex As Exception
            ' Any failure, including a missing column, is shown with the form and method name as
            ' prefix, and the grid keeps whatever binding it had reached.
            MsgBox(Me.Name & ".zCarregarDGV" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Disposes the connection again when an exception skipped the Dispose above; cn is
            ' Nothing if the constructor itself failed.
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        ' With an empty grid there is no current row, so Accept does nothing and the form stays
        ' open.
        If IsNothing(dgv1.CurrentRow) Then Exit Sub
        pbTriat = dgv1.CurrentRow.Cells("CarId").Value
        Close()
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' 0 tells whoever reads pbTriat that nothing was chosen.
        pbTriat = 0
        Close()
    End Sub
    Private Sub dgv1_DoubleClick(sender As Object, e As EventArgs) Handles dgv1.DoubleClick
        ' Double-click reuses the Accept logic, including its empty-grid guard.
        btnAcceptar_Click(Nothing, Nothing)
    End Sub
End Class
