' Sets up the cobrament form, loads its data once when the form is first activated, checks for
' pending changes on close, and tidies the header fields as focus leaves them. Me_Load restores
' the stored size and position, re-captions tagged controls through Trad, and builds the columns
' of dgv1. It builds dgv2 only when LaActual.OpcióVencimPaga is set, and LaActual.OpcióDivisa
' decides whether the currency fields and columns are shown. The account fields write into
' mClsCobrament only when their expanded code differs from the stored one. FormClosing copies
' screen values into that object with zActualitzarClsCobrament before asking whether changes are
' pending, and mPrimeraActivació, set in Me_Load and cleared in Me_Activated, links those two
' events.
Option Strict Off
Option Explicit On

Partial Public Class frmCCCobrament
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Activated fires every time the form regains focus; the flag set in Me_Load limits the
    ''' zCarregarCobrament call to the first activation, so switching back to this window does not
    ''' load again.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            ' The flag is cleared before the load call, so an activation raised while
            ' zCarregarCobrament is still running cannot start a second load.
            mPrimeraActivació = False
            zCarregarCobrament()
        End If
    End Sub
    ''' <summary>
    ''' Runs on every close request; it may prompt about unsaved changes and cancel the close, and
    ''' it always stores the window geometry.
    ''' </summary>
    Private Sub Me_FormClosing(
  ByVal sender As System.Object,
  ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '-------------------------------------------------------------------------------------------
        Dim V As Long

        ' When CobrCapId is -1 the pending-changes check is skipped completely, so closing never
        ' prompts.
        If mClsCobrament.CobrCapId <> -1 Then

            ' Screen values must be copied into mClsCobrament before the check; otherwise
            ' HiHaCanvisPendents would judge values that do not include the latest edits on
            ' screen.
            zActualitzarClsCobrament()

            If mClsCobrament.HiHaCanvisPendents(LaActual) Then


                ' The MsgBoxResult is held in a Long, and any result other than Yes, No or Cancel
                ' matches no case, so the form closes.
                V = AvísCanvisPendents(pbCanvisPendents)
                Select Case V
                    Case MsgBoxResult.Yes ' 'Gravar els canvis
                        ' If zDesarCobrament returns False, the close is cancelled and the user
                        ' stays on the form with the unsaved data.
                        If Not zDesarCobrament() Then e.Cancel = True
                    ' No leaves e.Cancel untouched, so the form goes on closing without saving.
                    Case MsgBoxResult.No 'No gravar els canvis i continuar editant
                    Case MsgBoxResult.Cancel 'Cancel·la el tancament del formulari.
                        e.Cancel = True
                End Select

            End If

        End If

        ' Runs on every closing attempt, including those cancelled above, and stores the geometry
        ' under Me.Name, the same key the FormSetting calls in Me_Load read back.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)


    End Sub
    ''' <summary>
    ''' Builds the layout only; the data is loaded later, on the first Activated event, after this
    ''' setup has finished.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------------
        Dim V As Byte
        ' c and p are declared as Object so that the late-bound .tag, .text, .name and .Controls
        ' calls below compile under Option Strict Off.
        Dim c As Object
        Dim p As Object
        Dim col As DataGridViewColumn

        ' Set here and consumed by Me_Activated to trigger the single data load.
        mPrimeraActivació = True

        Try

            ' Each FormSetting call is keyed by Me.Name, so every form keeps its own stored
            ' geometry; the numeric arguments come from fixed values, from MinimumSize and from
            ' the whole or half of pbfrmMenúGeneral's size.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, 800, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, 400, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

            Me.Text = Trad("Fitxa de cobrament{ES}Ficha de cobro")

            ' Only top-level controls and the direct children of controls whose name starts with
            ' grp or pan, in any case (for example GrpDades), are re-captioned. Controls nested
            ' deeper, or inside containers with other names, keep their designer text, and a
            ' control whose Tag is empty is skipped. For the others, Tag and the current Text go
            ' to Trad, and its result becomes the caption.
            For Each c In Me.Controls
                With c
                    If .tag <> "" Then .text = Trad(.tag, .text)
                    If LCase(Strings.Left(c.name, 3)) = "grp" Or LCase(Strings.Left(c.name, 3)) = "pan" Then
                        For Each p In c.Controls
                            With p
                                If .tag <> "" Then .text = Trad(.tag, .text)
                            End With
                        Next p
                    End If
                End With
            Next c

            ' Currency-only controls are visible only when LaActual.OpcióDivisa is true; the
            ' currency columns of both grids follow the same switch below.
            lblImpDivisa.Visible = LaActual.OpcióDivisa
            txtCobrCapDivisa.Visible = LaActual.OpcióDivisa
            txtCobrCapImportDivisa.Visible = LaActual.OpcióDivisa
            txtTotalDiv.Visible = LaActual.OpcióDivisa
            btnTriaDivisa.Visible = LaActual.OpcióDivisa


            ' ColumnCount creates 16 plain columns at indexes 0 to 15, and the blocks below
            ' configure them in order, with V as the running index; adding or removing a block
            ' means changing this count.
            With dgv1
                .ColumnCount = 16
                ' Turning off header visual styles is what makes the Navy header ForeColor set
                ' after the blocks take effect; with visual styles on, the grid draws headers in
                ' the system theme and ignores that colour.
                .EnableHeadersVisualStyles = False
                ' The row template height applies only to rows created afterwards, so it must be
                ' set before any data is loaded into the grid.
                .RowTemplate.Height = 18
                .RowHeadersWidth = 22
            End With

            V = 0
            With dgv1.Columns(V)
                .Name = "FacSerie"
                .HeaderText = "Serie"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 40
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "FacNúmero"
                .HeaderText = "Factura Nº"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Format "0" shows the invoice number with no decimals and no group separators.
                .DefaultCellStyle.Format = "0"
                .Width = 70
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarFacturaEfecte"
                .HeaderText = "lin."
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "0"
                .Width = 40
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "FacData"
                .HeaderText = Trad(8, "Data")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Dates appear as day/month/year regardless of the culture's short date pattern.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarVenciment"
                .HeaderText = Trad(80, "Venciment")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarImport"
                .HeaderText = Trad(11, "Import")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "#,0.00" adds group separators and always two decimals; for example, 1234.5
                ' shows as 1,234.50 under a culture with comma grouping and a point decimal.
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarImportDivisa"
                ' " divisa" is only the starting header text; txtCobrCapDivisa_LostFocus later
                ' replaces it with the currency code the user types.
                .HeaderText = Trad(11, "Import") & " divisa"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "#,0.00"
                .Width = 80
                ' Hidden together with the currency text boxes when LaActual.OpcióDivisa is off.
                .Visible = LaActual.OpcióDivisa
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "FacDivisa"
                .HeaderText = "Div"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 25
                .Visible = LaActual.OpcióDivisa
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarFormaPaga"
                .HeaderText = "FP"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 23
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarSituació"
                .HeaderText = "Sit"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 23
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarDataSituació"
                .HeaderText = Trad("Data situació{ES}Fecha situación")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarObservacions"
                .HeaderText = Trad(82, "Observacions")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Width = 200
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarIbanPrefix"
                .HeaderText = "IBAN"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 40
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarCCBanc"
                .HeaderText = "C.C. " & Trad(81, "Banc")
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 135
            End With
            V += 1
            With dgv1.Columns(V)
                .Name = "CarBic"
                .HeaderText = "BIC"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 92
            End With
            V += 1
            ' Index 15 holds CarId with no header setup and stays hidden, so its values can be
            ' read by column name but are never displayed.
            dgv1.Columns(V).Name = "CarId"
            dgv1.Columns(V).Visible = False
            ' This loop runs after all 16 blocks, so it colours every header, the hidden one
            ' included.
            For Each col In dgv1.Columns
                col.HeaderCell.Style.ForeColor = Color.Navy
            Next col

            ' The second grid is built only when LaActual.OpcióVencimPaga is true; otherwise its
            ' panel and both buttons are hidden, and dgv2 is left with no columns at all.
            If LaActual.OpcióVencimPaga Then
                With dgv2
                    ' This count must match the 12 blocks that follow, indexes 0 to 11.
                    .ColumnCount = 12
                    .EnableHeadersVisualStyles = False
                    .RowTemplate.Height = 18
                    .RowHeadersWidth = 22
                End With

                ' V restarts at 0 because the same Byte counter is reused for dgv2's own index
                ' range, 0 to 11.
                V = 0
                With dgv2.Columns(V)
                    .Name = "VenPagId"
                    .HeaderText = Trad("Efecte Nº{ES}Efecto Nº")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 40
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagControl"
                    .HeaderText = "Factura Nº"
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 70
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagProveidor"
                    .HeaderText = Trad("Proveïdor{ES}Proveedor")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 70
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "ComDescripció"
                    .HeaderText = Trad("Nom{ES}Nombre")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "0"
                    .Width = 120
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagData"
                    .HeaderText = Trad(8, "Data")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .Width = 70
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagVenciment"
                    .HeaderText = Trad(80, "Venciment")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .Width = 70
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagSituació"
                    .HeaderText = "Sit"
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 23
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagImport"
                    .HeaderText = Trad(11, "Import")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                    .Width = 80
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagBanc"
                    .HeaderText = Trad("Banc{ES}Banco")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 40
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagObservacions"
                    .HeaderText = Trad(82, "Observacions")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Width = 200
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagImportDivisa"
                    .HeaderText = Trad(16, "Import Div.")
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "#,0.00"
                    .Width = 80
                    ' Like the dgv1 currency columns, both currency columns of dgv2 are hidden
                    ' when LaActual.OpcióDivisa is off.
                    .Visible = LaActual.OpcióDivisa
                End With
                V += 1
                With dgv2.Columns(V)
                    .Name = "VenPagDivisa"
                    .HeaderText = "Div."
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Width = 23
                    .Visible = LaActual.OpcióDivisa
                End With
                For Each col In dgv2.Columns
                    col.HeaderCell.Style.ForeColor = Color.Navy
                Next col
            Else
                ' Hiding Panel2 removes the whole second grid area from view, not just dgv2.
                SplitContainer1.Panel2.Visible = False
                btnEliminarEfectePagar.Visible = False
                btnNouEfectePagar.Visible = False
            End If
        Catch ex As Exception
            ' An exception stops the rest of the setup, so any column after the failing block
            ' keeps its default settings; the message puts the form name and "_Load" before the
            ' error text.
            MsgBox(Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab, so Enter moves focus to the next control; setting Handled keeps the
    ''' carriage return from reaching the control. A form receives KeyPress for keys typed in its
    ''' child controls only when KeyPreview is True.
    ''' </summary>
    Private Sub frmCCCobrament_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' F1 in the cash field does the same as clicking the cash picker button.
    ''' </summary>
    Private Sub txtCobrCapCaixa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCobrCapCaixa.KeyDown
        '23/06/2011: 2143: Obertura de la fitxa desde la caixa amb la tecla F1
        If e.KeyCode = Keys.F1 Then btnTriaCaixa_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Normalises the cash account code and reloads its description only when the code actually
    ''' changes. Leaving the field with the same code touches neither mClsCobrament nor the label.
    ''' </summary>
    Private Sub txtCobrCapCaixa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapCaixa.LostFocus
        '------------------------------------------------------------------------------
        Try
            ' The comparison below uses the expanded code, so typed text that expands to the
            ' stored code counts as no change.
            txtCobrCapCaixa.Text = LaActual.ExpandirCodiCompte(Trim(txtCobrCapCaixa.Text))

            If txtCobrCapCaixa.Text <> mClsCobrament.CobrCapCaixa Then
                mClsCobrament.CobrCapCaixa = txtCobrCapCaixa.Text
                mClsCobrament.ClsCaixa.Carregar(mClsCobrament.ClsComptabilitat, txtCobrCapCaixa.Text)
                ' An empty ComCodi after Carregar is treated as not found, and the label shows
                ' question marks; CobrCapCaixa has already taken the typed code by then.
                If mClsCobrament.ClsCaixa.ComCodi <> "" Then
                    lblCaixaNom.Text = mClsCobrament.ClsCaixa.ComDescripció
                Else
                    lblCaixaNom.Text = "???????????????????"
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " txtCobrCapCaixa_LostFocus" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' F1 in the client field does the same as clicking the client picker button.
    ''' </summary>
    Private Sub txtCobrCapClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCobrCapClient.KeyDown
        '23/06/2011: 2144: Obertura de la fitxa desde el client amb la tecla F1
        If e.KeyCode = Keys.F1 Then btnTriaClient_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Same pattern as the cash field: expand the code, compare it with CobrCapClient, and reload
    ''' ClsClient only when they differ.
    ''' </summary>
    Private Sub txtCobrCapClient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapClient.LostFocus
        '------------------------------------------------------------------------------
        Try
            txtCobrCapClient.Text = LaActual.ExpandirCodiCompte(Trim(txtCobrCapClient.Text))

            If txtCobrCapClient.Text <> mClsCobrament.CobrCapClient Then
                mClsCobrament.CobrCapClient = txtCobrCapClient.Text
                mClsCobrament.ClsClient.Carregar(mClsCobrament.ClsComptabilitat, txtCobrCapClient.Text)
                ' As with the cash account, an empty ComCodi leaves the question-mark placeholder
                ' while CobrCapClient keeps the new code.
                If mClsCobrament.ClsClient.ComCodi <> "" Then
                    lblClientNom.Text = mClsCobrament.ClsClient.ComDescripció
                Else
                    lblClientNom.Text = "???????????????????"
                End If
            End If
        Catch ex As Exception
            MsgBox(Name & " txtCobrCapClient_LostFocus" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Selecting the whole amount on entry lets typing replace it instead of adding to it.
    ''' </summary>
    Private Sub txtCobrCapImport_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapImport.GotFocus
        With txtCobrCapImport : .SelectAll() : End With
    End Sub
    ''' <summary>
    ''' The text goes through PuntToComa and CDbl and is rewritten with exactly two decimals; for
    ''' example, a value read as 12.5 becomes 12.50 with the current culture's decimal separator.
    ''' Nothing is stored in mClsCobrament here.
    ''' </summary>
    Private Sub txtCobrCapImport_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapImport.LostFocus
        With txtCobrCapImport
            .Text = Format(CDbl(PuntToComa(.Text, True)), "0.00")
        End With
    End Sub
    ''' <summary>
    ''' Same select-all on entry as txtCobrCapImport, for the currency amount.
    ''' </summary>
    Private Sub txtCobrCapImportDivisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapImportDivisa.GotFocus
        With txtCobrCapImportDivisa : .SelectAll() : End With
    End Sub
    ''' <summary>
    ''' Same normalisation as txtCobrCapImport: a two-decimal string, with the value not stored
    ''' anywhere at this point.
    ''' </summary>
    Private Sub txtCobrCapImportDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapImportDivisa.LostFocus
        With txtCobrCapImportDivisa
            .Text = Format(CDbl(PuntToComa(.Text, True)), "0.00")
        End With
    End Sub
    ''' <summary>
    ''' F1 in the currency field opens the same currency picker as btnTriaDivisa.
    ''' </summary>
    Private Sub txtCobrCapDivisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCobrCapDivisa.KeyDown
        '-------------------------------------------------------------------------------------------
        If e.KeyCode = Keys.F1 Then btnTriaDivisa_Click(sender, e)
        '-------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Keeps the dgv1 currency column header in step with the chosen code.
    ''' </summary>
    Private Sub txtCobrCapDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCobrCapDivisa.LostFocus
        '-------------------------------------------------------------------------------------------
        txtCobrCapDivisa.Text = UCase(Trim(txtCobrCapDivisa.Text))
        ' For example, " usd" becomes "USD" and the header becomes the Trad(11) text plus " USD";
        ' clearing the field brings back the " divisa" suffix used in Me_Load.
        dgv1.Columns("CarImportDivisa").HeaderText = Trad(11, "Import") & " " & IIf(txtCobrCapDivisa.Text = "", "divisa", txtCobrCapDivisa.Text)
        '-------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' A blank value date stays blank; any other text goes to ComprovarDates.
    ''' </summary>
    Private Sub txtXecDataValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXecDataValor.LostFocus
        With txtXecDataValor
            .Text = Trim(.Text)
            ' ComprovarDates receives the TextBox itself, and the string it returns replaces the
            ' text.
            If .Text <> "" Then .Text = ComprovarDates(txtXecDataValor)
        End With
    End Sub

End Class
