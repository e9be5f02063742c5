''' <summary>
''' Edits one remittance of direct-debit receivables (efectes). The form loads the remittance header
''' and its items through mClsRemesa and lists the items in dgv1. The user can add, remove, edit or
''' re-date items; post or reverse the remittance in the ledger; record returned (unpaid) items;
''' print a report; and export a SEPA direct-debit XML file. Most actions store changes with
''' zDesarRemesa, which first copies the form fields into mClsRemesa, and then call zCarregarRemesa.
''' That procedure builds a fresh mClsRemesa from mRemCapId and refills the header fields, the grid
''' and the locking state. The caller must set mRemCapId before the form is shown, because loading
''' happens on the first Activated event and not in Load.
''' </summary>
Public Class frmCCRemesa
    ''' <summary>
    ''' zCarregarRemesa reads this key on every reload, and the SEPA export uses it as the filter in
    ''' its SQL query. It is never copied back from mClsRemesa inside this form, so it must hold the
    ''' intended key before the first activation.
    ''' </summary>
    Public mRemCapId As Long                                                    'Ha de contenir el codi de la remesa ( si es zero es remesa nova )

#Region "Declaracions"
    '********************************************************************************************************************************
    ' Declarem VARIABLES a nivell del formulari
    '********************************************************************************************************************************
    Private mPrimeraActivació As Boolean                                        'Per a controlar la primera activació del formulari
    ''' <summary>
    ''' Cleared at the start of zComptabilitzar and zProcessarImpagats. It is set to True only when
    ''' a posting step fails and the user confirms cancelling. Later steps read it to skip the bank
    ''' line, to undo the partial posting or to stop processing further due dates.
    ''' </summary>
    Private mCancelar As Boolean = False
    ''' <summary>
    ''' This first instance only lives until the first zCarregarRemesa, which replaces it with a
    ''' newly loaded object. Every handler works on whichever instance is current, so references to
    ''' the old object must not be kept across a reload.
    ''' </summary>
    Private mClsRemesa As New clsGWCCRemesa
#End Region

#Region "Propietats Locals del Formulari"
    '****************************************************************************************************************************************
    'NOM:           Me_Activated
    'DESCRIPCIÓ:    És executat QUAN ES LANÇA EL FORMULARI (NO A CADA ACTIVACIÓ)
    'PER PARÀMETRES: - sender crida l'objecte que provoca aquest procediment
    '                 - e lleva arguments d'aquest event
    'RETORNA:       Res
    'EXEMPLE:        -
    '****************************************************************************************************************************************
    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        '**** Només avaluará la primera vetlla que s'executi el formulari
        If mPrimeraActivació Then
            ' Cleared before loading, so later Activated events do not reload and overwrite edits
            ' made on screen. Such events occur, for example, when a modal dialog opened from this
            ' form returns focus.
            mPrimeraActivació = False

            ' Painting the form first makes it appear at once, before the potentially slow
            ' database load fills the header and the grid.
            Me.Refresh()                                                    'Primer refresquem els objectes d'aquest formulari (això ens dona temps a carregar els components)
            ' Loading runs here rather than in Me_Load. By this point the 19 grid columns that
            ' Me_Load creates already exist, and zCarregarEfectesRemesa adds rows to them by
            ' position.
            zCarregarRemesa()
        End If

    End Sub

    ''' <summary>
    ''' Copies the form values into mClsRemesa, then asks the class whether unsaved changes exist.
    ''' If there are none, the form closes directly. Otherwise the user chooses Yes to save, No to
    ''' discard or Cancel to stay on the form. Yes keeps the form open if saving fails. The window
    ''' geometry is saved in every case.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '**************************************************************************
        ' Comprovem que no hi hagi cap requadre actiu per no quedar-se obert
        'C2
        Dim xRetorn As Long
        '**************************************************************************
        Try
            '************************************************************************************************************
            'Controlem que no hi hagi cap camp ple (entrant dades) abans de marxar del formulari
            '************************************************************************************************************
            'No cal control de primera activació

            zActualitzarClsRemesa()

            '*************************************************************************
            'C2. Mirem si hi ha canvis pendents de desar
            '*************************************************************************
            If mClsRemesa.HiHaCanvisPendents(LaActual) Then                             'L'aplicació mou el paràmetre que indica que cal personalitzar el missatge al monitor
                '*********************************************************************
                'C3    Hi ha canvis... avisem -> tres alternatives ( Sí[6] / No[7] / Cancel·lar[2] )
                '*********************************************************************
                xRetorn = AvísCanvisPendents(pbCanvisPendents)
                ' The numbers match the MsgBoxResult values Cancel = 2, Yes = 6 and No = 7. Any
                ' other return value falls through, and the form closes without saving.
                Select Case xRetorn
                    Case 2                                                                      'Cancel·lar
                        '*********************************************************************
                        'C4    Ha triat cancel·lar -> abortem aquest event
                        '*********************************************************************
                        e.Cancel = True
                    ' zDesarRemesa returns False when the class's Desar fails or throws.
                    ' Cancelling the close in that case keeps the unsaved edits on screen instead
                    ' of losing them.
                    Case 6                                                                      'Sí
                        '*********************************************************************
                        'C4    Ha triat sí -> cridem a desar.
                        '*********************************************************************
                        If Not zDesarRemesa() Then e.Cancel = True
                    ' Nothing is done in this branch, so the close goes ahead and the pending
                    ' changes in mClsRemesa are discarded.
                    Case 7                                                                      'No
                        '*********************************************************************
                        'C4    Ha triat no -> continuem l'event
                        '*********************************************************************
                End Select
            End If

            ' This runs after the Select Case whatever the user chose, including Cancel. So
            ' position and size are stored on every close attempt, even when the form stays open.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)              'Desem les propietats d'aquest formulari

        Catch ex As Exception
            ' Any exception is shown with the form and method name. The close then goes ahead
            ' unless e.Cancel had already been set before the error.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Form-level KeyPress only sees keystrokes typed into child controls when the form's
    ''' KeyPreview property is on. Enter is then turned into a Tab so the user moves through the
    ''' fields with Enter.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        '**************************************************************************************************************************
        ' ens permet utilitzar la tecla retorn com a un tabulador
        '**************************************************************************************************************************
        If e.KeyChar = Chr(Keys.Return) Then
            ' Marking the key as handled stops the default processing of Enter, which in
            ' single-line text boxes gives the system beep.
            e.Handled = True                                                                    'Evitem que soni el Bip a cada RETURN
            ' SendKeys queues a Tab keystroke, so focus moves to the next control in tab order,
            ' exactly as if the user had pressed Tab.
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Runs once before the form is shown. It sets the first-activation flag, restores the saved
    ''' geometry, translates the captions, and defines the grid columns that every later load fills
    ''' by position.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '*****************************************************************************************************************************
        'INICIALITZEM EL FORMULARI (les propietats que no s'han fet en temps de disseny)
        '*****************************************************************************************************************************
        mPrimeraActivació = True                                                            'Ho inicialitzem per a tota la sessió

        ' A single variable is reused for each column being configured, and later for the header
        ' colour loop.
        Dim xFilaColumna As DataGridViewColumn
        ' Declared as Byte, so it can index at most 255 columns. The grid only ever has 19,
        ' indices 0 to 18.
        Dim xColumnaIndex As Byte

        Try
            '********************************************************************************************************
            'Mirem si hi ha un fitxer de propietats per a aquest formulari i el carreguem
            '********************************************************************************************************
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)                              'Recuperem la posició desada
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            ' Width and height are restored by form name. The form's current design size is passed
            ' as the default, its MinimumSize as a lower limit and the main menu form's size as an
            ' upper value.
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

            '********************************************************************************************************
            'TRADUCCIÓ Carreguem el text del Form en l'idioma apropiat
            '********************************************************************************************************
            Me.Text = Trad("Fitxa de remesa de rebuts domiciliats a la vista.{ES}Ficha de remesa de recibos domiciliados a la vista.")

            '********************************************************************************************************
            'TRADUCCIÓ Carreguem el text dels controls en l'idioma apropiat
            '********************************************************************************************************
            For Each ctl In Me.Controls                                     'Recorrem els subcontrols (sense contenidora)
                'Si li toca el text al contenidor (GroupBox Tabcontrol) el canviem inmediatament
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text)
                'Si el subcontrol pertany a algun contenidor el traduim tb
                If (LCase(Strings.Left(ctl.name, 3)) = "grp") Or (LCase(Strings.Left(ctl.name, 3)) = "pan") Then
                    ' Translation goes only one level deep, and only into containers whose name
                    ' starts with "grp" or "pan", ignoring case. Controls inside other containers,
                    ' or nested deeper, keep their design-time text. An empty Tag leaves a
                    ' control's text unchanged.
                    For Each ctl2 In ctl.Controls                           'Recorrem els subcontrols dins les agrupacions
                        If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text)
                    Next
                End If
            Next

            '********************************************************************************************************
            'Creem les columnes del grid
            '********************************************************************************************************
            With dgv1
                ' Creates 19 unbound text columns, indices 0 to 18. The blocks below name them in
                ' order, and CarId ends up at index 18. zCarregarEfectesRemesa adds each row as a
                ' list of 19 values in this same order. Inserting, removing or reordering a column
                ' here therefore needs the same change in that Rows.Add call.
                .ColumnCount = 19
                ' With visual styles on, header cells ignore custom style settings. Turning them
                ' off lets the header alignment settings and the navy ForeColor set later take
                ' effect.
                .EnableHeadersVisualStyles = False
                ' Row height and row-header width are fixed in code. The row template only affects
                ' rows created afterwards, which are all rows, since the grid is filled only by
                ' zCarregarEfectesRemesa.
                .RowTemplate.Height = 18
                .RowHeadersWidth = 22
            End With

            ' Each block below configures the column at xColumnaIndex and then advances the index
            ' by one. The resulting index is the column's position in the Rows.Add value list.
            xColumnaIndex = 0
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                ' The column reference is held in xFilaColumna, all properties are set through it,
                ' and it is set to Nothing at the end of the block. The same pattern repeats for
                ' every column.
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "FacSerie"
                xFilaColumna.HeaderText = "Serie"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Series values are right-aligned in the cell, while the header text is centred.
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                xFilaColumna.Width = 40
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "FacNúmero"
                xFilaColumna.HeaderText = "Factura Nº"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Format "0" shows a whole number without group separators or decimals. For
                ' example, 1234 is shown as "1234", not "1,234".
                xFilaColumna.DefaultCellStyle.Format = "0"
                xFilaColumna.Width = 70
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarFacturaEfecte"
                xFilaColumna.HeaderText = "lin."
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The item's line number within its invoice is shown as a plain integer, like the
                ' invoice number.
                xFilaColumna.DefaultCellStyle.Format = "0"
                xFilaColumna.Width = 40
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "FacData"
                ' The numeric form of Trad takes a key and a fallback text. The string form used
                ' elsewhere takes a single text with the Spanish part after "{ES}".
                xFilaColumna.HeaderText = Trad(8, "Data")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Invoice and due dates use the pattern day/month/four-digit year, with two-digit
                ' day and month.
                xFilaColumna.DefaultCellStyle.Format = "dd/MM/yyyy"
                xFilaColumna.Width = 70
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarVenciment"
                xFilaColumna.HeaderText = Trad(80, "Venciment")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Format = "dd/MM/yyyy"
                xFilaColumna.Width = 70
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarImport"
                xFilaColumna.HeaderText = Trad(11, "Import")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' "#,0.00" groups thousands and always shows two decimals. With a comma group
                ' separator and a point decimal, 1234.5 is shown as "1,234.50". The actual
                ' separators follow the current culture.
                xFilaColumna.DefaultCellStyle.Format = "#,0.00"
                xFilaColumna.Width = 80
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarImportDivisa"
                xFilaColumna.HeaderText = Trad(11, "Import") & " divisa"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                xFilaColumna.DefaultCellStyle.Format = "#,0.00"
                xFilaColumna.Width = 80
                ' The foreign-currency amount and currency code columns are still created and
                ' filled. They are only hidden when the company option LaActual.OpcióDivisa is
                ' off.
                xFilaColumna.Visible = LaActual.OpcióDivisa
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "FacDivisa"
                xFilaColumna.HeaderText = "Div"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 25
                xFilaColumna.Visible = LaActual.OpcióDivisa
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' Payment-form code. zComptabilitzar sets it to "GI" on each item it posts.
                xFilaColumna.Name = "CarFormaPaga"
                xFilaColumna.HeaderText = "FP"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 23
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' Situation code. The rest of this form uses "C" for items marked by posting,
                ' empty for pending and reversed items, and "Z" for items returned as unpaid.
                ' btnImpagats reads this column to decide whether the selected items may be
                ' returned.
                xFilaColumna.Name = "CarSituació"
                xFilaColumna.HeaderText = "Sit"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 23
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarDataSituació"
                xFilaColumna.HeaderText = Trad("Data situació{ES}Fecha situación")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Format = "dd/MM/yyyy"
                xFilaColumna.Width = 70
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' Client account code of the invoice. The ledger checks in zComptabilitzar read it
                ' to verify that each client account is operational.
                xFilaColumna.Name = "FacClient"
                xFilaColumna.HeaderText = Trad("Client{ES}Cliente")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.Width = 65
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' Client name. The removal prompt and the unpaid-items summary both read it from
                ' this column by name.
                xFilaColumna.Name = "ComDescripcio"
                xFilaColumna.HeaderText = Trad("Nom{ES}Nombre")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.Width = 150
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' IBAN prefix stored on the item. The SEPA export compares it with the prefix that
                ' dcIBAN computes from the account code, and stops on a mismatch.
                xFilaColumna.Name = "CarIbanPrefix"
                xFilaColumna.HeaderText = "IBAN"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 35
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarCCBanc"
                xFilaColumna.HeaderText = "C.C. " & Trad(81, "Banc")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 135
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarBic"
                xFilaColumna.HeaderText = "BIC"
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                xFilaColumna.Width = 92
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                ' Per-item receipt description. When it is not empty, the SEPA export uses it
                ' instead of the description the user chose in the export dialog.
                xFilaColumna.Name = "CarConcepteDescriptiuRebut"
                xFilaColumna.HeaderText = Trad("Descripció rebut{ES}Descripción recibo")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.Width = 200
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            With dgv1.Columns(xColumnaIndex)
                xFilaColumna = dgv1.Columns(xColumnaIndex)                  'Guardem la referència a aquest objecte
                xFilaColumna.Name = "CarObservacions"
                xFilaColumna.HeaderText = Trad(82, "Observacions")
                xFilaColumna.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                xFilaColumna.Width = 200
                xFilaColumna = Nothing
            End With

            xColumnaIndex = xColumnaIndex + 1
            '********************************************************************************************************
            'Columna que s'amaga per contenir l'ID de fila i la utilitzem al buscar
            '********************************************************************************************************
            dgv1.Columns(xColumnaIndex).Name = "CarId"
            dgv1.Columns(xColumnaIndex).Visible = False
            '********************************************************************************************************
            For Each xFilaColumna In dgv1.Columns                           'Canviar el color de la capçalera de les columnes visibles
                ' The loop covers every column, including the hidden CarId column, although only
                ' visible headers show the colour.
                xFilaColumna.HeaderCell.Style.ForeColor = Color.Navy

            Next

        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region

#Region "Events"
    '****************************************************************************************************************************************
    '
    '****************************************************************************************************************************************
    Private Sub btnEliminarEfecte_Click(sender As Object, e As EventArgs) Handles btnEliminarEfecte.Click
        '************************************************************************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xCarId As Long = 0
        ' The confirmation text shows the client name and the amount, followed by a euro sign,
        ' above the question.
        Dim xMissatge As String = ""
        '************************************************************************************************************************************
        Try
            ' Works on the current row only. Unlike the due-date change and the unpaid-items
            ' actions, extra rows selected with Ctrl are ignored.
            If Not IsNothing(dgv1.CurrentRow) Then
                With dgv1.CurrentRow
                    ' The CarId cell value is converted to Long. A current row without a CarId
                    ' value would throw here, and the Catch below reports it.
                    xCarId = .Cells("CarId").Value
                    xMissatge = .Cells("ComDescripcio").Value & fCR(1) & .Cells("CarImport").Value & " €" & fCR(2) & Trad("Voleu treure aquest efecte de la remesa ?{ES}Desea quitar este efecto de la remesa ?")
                End With
                ' DefaultButton2 makes No the default button, so pressing Enter does not remove
                ' the item.
                If MsgBox(xMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' The removal is applied through mClsRemesa. The header is then saved with the
                    ' current form values, and zCarregarRemesa reloads everything from storage, so
                    ' grid, totals and counters show the stored result. The reload runs whether or
                    ' not the save reported success.
                    mClsRemesa.EliminarEfecte(LaActual, xCarId)
                    zDesarRemesa()
                    zCarregarRemesa()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnExportarSepa_Click(sender As Object, e As EventArgs) Handles btnExportarSepa.Click
        ' Stops when the grid has no rows. The export itself reads its rows from the database with
        ' the SQL below, not from the grid.
        If dgv1.Rows.Count = 0 Then Exit Sub  'No es pot exportar cap fitxer si el grid no té cap fila
        '************************************************************************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xMissatge As String
        Dim xCamíImportacio As String                                           'Camí del fitxer que es generarà
        ' Per-due-date summaries. Element k holds the k-th distinct due date, how many items have
        ' that date and their amount total. The arrays have 501 slots, indices 0 to 500. A
        ' remittance with more distinct due dates would raise an index error, reported by the
        ' Catch block.
        Dim xLíniesDates(500) As Date
        Dim xLíniesQuants(500) As Integer
        Dim xLíniesImports(500) As Double
        Dim xIndexDetall As Integer
        Dim xVenciment As Date
        ' Holds the CarId of the row being checked, so that the row failing the IBAN-prefix check
        ' can be opened in the item editor.
        Dim xRemDetEfecte As Long = 0           'RemDetEfecte valdrà Cliupd.CarId  sempre
        Dim xDescripcioEfecte As String
        '************************************************************************************************************************************
        'DEFINICIÓ VARIABLES DE CONNEXIÓ ADO
        '************************************************************************************************************************************
        Dim xConnexioAdo As New System.Data.OleDb.OleDbConnection
        Dim xData_Adapter As New System.Data.OleDb.OleDbDataAdapter
        Dim xDataTable As New DataTable
        Dim xDr As DataRow
        Dim xSQL As String
        Dim xFrm As frmCCRemesaDescripcioRebutXml
        ' Stays 0 until FreeFile assigns a handle. The Catch block closes the file only when a
        ' handle has been assigned.
        Dim xFileNouNumero As Integer = 0                                                                       'Handle del fitxer XML
        '************************************************************************************************************************************
        Try
            '****************************************************************************************************************
            'Obtenim quina descripció de rebut volem exportar
            '****************************************************************************************************************
            xFrm = New frmCCRemesaDescripcioRebutXml                                                                    'Creem una sola instància del formulari
            ' The dialog receives the remittance description and reports the user's choice through
            ' the shared values pbTriat and pbTriatDescripció, which the detail loop reads later.
            ' ShowDialog blocks until the dialog closes.
            With xFrm
                .mDescripcio = txtRemCapDescripció.Text
                .ShowDialog()
                .Dispose()
            End With
            ' An empty pbTriat means the dialog returned no choice, and the export ends before any
            ' database access.
            If pbTriat = "" Then Exit Sub
            xFrm = Nothing

            '************************************************************************************************************************************
            '1 .- Accedim a les dades de la remesa
            '************************************************************************************************************************************
            xSQL = "SELECT ccRemDet.*, ccCartera.*, ccFactures.*, Comptes.ComDescripció" & _
                " FROM (ccRemDet LEFT JOIN (ccFactures RIGHT JOIN ccCartera ON ccFactures.FacId = ccCartera.CarFactura) ON ccRemDet.RemDetEfecte = ccCartera.CarId) LEFT JOIN Comptes ON ccFactures.FacClient = Comptes.ComCodi" & _
                " Where RemDetRemesa = " & mRemCapId & _
                " Order by CarVenciment, FacSerie, FacNúmero, CarFacturaEfecte"

            ' The export only reads data, so it opens a separate connection built from the
            ' read-only connection string.
            xConnexioAdo = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            xConnexioAdo.Open()
            ' Rows are ordered by due date, then series, invoice number and line. The grouping
            ' loop below relies on rows with the same due date being next to each other: each
            ' change of date opens a new summary slot.
            xData_Adapter = New OleDb.OleDbDataAdapter(xSQL, xConnexioAdo)
            xDataTable = New DataTable
            xData_Adapter.Fill(xDataTable)

            ' A sentinel date far earlier than any real due date, so the first row always compares
            ' as different and opens summary slot 0.
            xVenciment = #1/1/0100#
            xIndexDetall = 0
            '************************************************************************************************************************************
            '2 .- Comprovem que no hi hagi cap data errònia
            '************************************************************************************************************************************
            Me.Cursor = Cursors.WaitCursor
            '************************************************************************************************************************************
            For Each xDr In xDataTable.Rows
                With xDr
                    ' The item's CarId is kept so that, if this row fails the IBAN-prefix check,
                    ' that item can be opened for editing.
                    xRemDetEfecte = .Item("CarId")
                    ' A zero or negative amount on any item cancels the whole export before
                    ' anything is written. No Finally block is used, so the connection, adapter
                    ' and table are closed and disposed here before Exit Sub.
                    If (.Item("CarImport") <= 0) Then
                        Me.Cursor = Cursors.Default
                        xMissatge = Trad("Import negatiu o zero{ES}Importe negativo o cero") & fCR(1) & Trad(3.002, "Procés cancelat")
                        MsgBox("Fra. : " & Trim(.Item("FacSerie") & " " & .Item("FacNúmero") & " / " & .Item("CarFacturaEfecte")) & fCR(1) & "Venc. : " & .Item("CarVenciment") & "     " & Format(.Item("CarImport"), "standard") & "€" & fCR(1) & "Cli. : " & .Item("FacClient") & " " & .Item("ComDescripció") & fCR(1) & "Cod.C.C.: " & .Item("CarCCBanc") & fCR(2) & xMissatge, MsgBoxStyle.Exclamation)
                        '************************************************************************************************************************************
                        xConnexioAdo.Close()
                        xConnexioAdo.Dispose()
                        xData_Adapter.Dispose()
                        xDataTable.Dispose()
                        '************************************************************************************************************************************
                        Exit Sub
                    End If

                    ' BancBo validates the item's bank account code. The first invalid code stops
                    ' the export, with a message naming the invoice, due date, amount, client and
                    ' account.
                    If Not BancBo(.Item("CarCCBanc")) Then
                        Me.Cursor = Cursors.Default
                        xMissatge = Trad("Codi de compte erroni{ES}Código de cuenta erróneo") & fCR(1) & Trad(3.002, "Procés cancelat")
                        MsgBox("Fra. : " & Trim(.Item("FacSerie") & " " & .Item("FacNúmero") & " / " & .Item("CarFacturaEfecte")) & fCR(1) & "Venc. : " & .Item("CarVenciment") & "     " & Format(.Item("CarImport"), "standard") & "€" & fCR(1) & "Cli. : " & .Item("FacClient") & " " & .Item("ComDescripció") & fCR(1) & "Cod.C.C.: " & .Item("CarCCBanc") & fCR(2) & xMissatge, MsgBoxStyle.Exclamation)
                        '************************************************************************************************************************************
                        xConnexioAdo.Close()
                        xConnexioAdo.Dispose()
                        xData_Adapter.Dispose()
                        xDataTable.Dispose()
                        '************************************************************************************************************************************
                        Exit Sub
                    End If

                    ' dcIBAN computes the IBAN prefix for a Spanish account code, and the result
                    ' must equal the stored CarIbanPrefix. On a mismatch the database objects are
                    ' released first, because the export stops whether or not the user edits the
                    ' item. It must then be started again.
                    If dcIBAN("ES", .Item("CarCCBanc")) <> .Item("CarIbanPrefix") Then
                        '************************************************************************************************************************************
                        xConnexioAdo.Close()
                        xConnexioAdo.Dispose()
                        xData_Adapter.Dispose()
                        xDataTable.Dispose()
                        '************************************************************************************************************************************
                        Me.Cursor = Cursors.Default
                        xMissatge = Trad("Prefix IBAN erroni. Voleu editar l'efecte ?{ES}Prefijo IBAN erróneo. Desea editar el efecto ?")
                        If MsgBox("Fra. : " & Trim(.Item("FacSerie") & " " & .Item("FacNúmero") & " / " & .Item("CarFacturaEfecte")) & fCR(1) & "Venc. : " & .Item("CarVenciment") & "     " & Format(.Item("CarImport"), "standard") & "€" & fCR(1) & "Cli. : " & .Item("FacClient") & " " & .Item("ComDescripció") & fCR(1) & "Cod.C.C.: " & .Item("CarCCBanc") & fCR(2) & xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            ' After the editor closes, the grid reloads and moves to the edited
                            ' item, so the user can see the corrected prefix.
                            zModificarEfecte(xRemDetEfecte)
                            zCarregarEfectesRemesa(xRemDetEfecte)
                        End If
                        Exit Sub
                    End If

                    ' Grouping trace: for due dates A, A, B with amounts 10, 20 and 5, the first A
                    ' opens slot 0 with count 1 and total 10. The second A adds to slot 0, giving
                    ' 2 and 30. B opens slot 1 with 1 and 5, and xIndexDetall ends at 2.
                    If .Item("CarVenciment") <> xVenciment Then                                                         'Quan canvia la data de venciment
                        xIndexDetall = xIndexDetall + 1                                                                 'Disposem d'un nou detall de venciment
                        xVenciment = .Item("CarVenciment")                                                              'Canviem la data de venciment actual al nou valor
                        xLíniesDates(xIndexDetall - 1) = .Item("CarVenciment")                                          'Desem la data del nou venciment de la remesa al detall de la sèrie
                        xLíniesQuants(xIndexDetall - 1) = 1                                                             'Hi ha un nou movivment que cal sumar al detall d'efectes de la sèrie
                        xLíniesImports(xIndexDetall - 1) = .Item("CarImport")                                           'Comencem a sumar l'import sobre el detall de la sèrie
                    Else
                        ' The same due date as the previous row, so the row's count and amount are
                        ' added to the current slot at index xIndexDetall - 1.
                        xLíniesQuants(xIndexDetall - 1) += 1                                                            'Sumem un efecte de la sèrie de venciments
                        xLíniesImports(xIndexDetall - 1) += .Item("CarImport")                                          'Sumem l'import\efecte sobre el total de la sèrie de venciments
                    End If
                End With
                '************************************************************************************************************************************
                'Fi del bucle
                '************************************************************************************************************************************
            Next

            '************************************************************************************************************************************
            xMissatge = Trad("Recompte de dates de càrrec de la remesa{ES}Recuento de fechas de cargo de la remesa") & fCR(2)
            ' In this template, "#" is replaced by a due date and "@" by the count and total for
            ' that date. This builds one summary line per distinct due date for the confirmation
            ' box.
            xDescripcioEfecte = Trad("Data de càrrec: #   nombre d'efectes: @{ES}Fecha de cargo: #   número de efectos: @")
            '************************************************************************************************************************************
            For i As Integer = 0 To xIndexDetall - 1
                ' For slot i, "#" becomes the date and "@" becomes the count, six spaces and the
                ' total. For example, 3 items totalling 150 give "3      150.00 €". The decimal
                ' mark follows the current culture.
                xMissatge &= Replace(Replace(xDescripcioEfecte, "#", xLíniesDates(i)), "@", xLíniesQuants(i) & "      " & Format(xLíniesImports(i), "0.00 €")) & vbCrLf
            Next
            '************************************************************************************************************************************
            If MsgBox(xMissatge, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok Then
                ' Anything except OK cancels the export. Cancel is the default button, so the user
                ' has to confirm the totals deliberately.
                xConnexioAdo.Close()
                xConnexioAdo.Dispose()
                xData_Adapter.Dispose()
                xDataTable.Dispose()
                '************************************************************************************************************************************
                Me.Cursor = Cursors.Default
                MsgBox("Procés cancelat", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            '************************************************************************************************************************************
            '3 .- Seleccionem on desem el fitxer
            '************************************************************************************************************************************
            xCamíImportacio = GetSetting(Application.ProductName, "Settings", "N19Camí", "")
            ' The last used path is looked up first under this application's settings name, then
            ' under a second fixed settings name.
            If xCamíImportacio = "" Then xCamíImportacio = GetSetting("GemCar", "Settings", "N19Camí", "")
            ' With no stored path, the default file name depends on which SEPA option button is
            ' checked. If neither is checked, the path stays empty.
            If xCamíImportacio = "" Then
                If optSepa19_14XML.Checked Then xCamíImportacio = "C:\Sepa19_14.xml"
                If optSepa19_44XML.Checked Then xCamíImportacio = "C:\Sepa19_44.xml"
            End If
            '************************************************************************************************************************************
            With SaveFileDialog1
                .FileName = xCamíImportacio
                ' The dialog starts in the folder of the proposed file. It only shows .xml files
                ' unless the user picks the all-files filter.
                .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
                .Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True

                ' A cancelled save dialog ends the export without creating the file, after the
                ' database objects are released.
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    xConnexioAdo.Close()
                    xConnexioAdo.Dispose()
                    xData_Adapter.Dispose()
                    xDataTable.Dispose()
                    '************************************************************************************************************************************
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                xCamíImportacio = .FileName

            End With

            '************************************************************************************************************************************
            xFileNouNumero = FreeFile()                                                                         'Nou handle
            ' Output mode creates the file, or empties an existing one, before any XML is written.
            FileOpen(xFileNouNumero, xCamíImportacio, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            ' The chosen path is stored for the next export before the content is written, so it
            ' is remembered even if writing fails later.
            SaveSetting(Application.ProductName, "Settings", "N19Camí", xCamíImportacio)

            '************************************************************************************************************************************
            '
            '************************************************************************************************************************************
            Dim xClsSepa19Xml_Document As New clsSepa19Xml_Document
            ' Only one transaction object and one payment-information object are created. They are
            ' refilled for each item or due date before their text is written.
            Dim xClsSepa19Xml_DrctDbtTxInf As New clsSepa19Xml_DrctDbtTxInf
            Dim xClsSepa19Xml_PmtInf As New clsSepa19Xml_PmtInf
            Dim xClsBanc As New clsGwBanc
            '************************************************************************************************************************************
            Dim xDataActual As Date
            ' The message identifier is the current time to the second, as 14 digits in
            ' year-month-day-hour-minute-second order. It also prefixes every PmtInfId and
            ' EndToEndId, which ties all of them to this one file.
            Dim xIdentificadorMissatge As String                                'Identificador únic del missatge creat
            Dim xControlSuma As Double = 0                                      'Sumen els imports de tot el fitxer
            Dim xNbOfTxs As Integer = 0                                         'Conta quants ordres de cobrament conté el fitxer
            Dim xDescripcioRebut As String = ""                                 'Descripció de cada rebut exportat

            '************************************************************************************************************************************
            xDataActual = Now()
            xIdentificadorMissatge = Format(xDataActual, "yyyyMMddHHmmss")
            xControlSuma = 0
            xNbOfTxs = 0
            '************************************************************************************************************************************
            'INICIALITZEM EL DOCUMENT CAPÇALERA
            '************************************************************************************************************************************
            For Each xDr In xDataTable.Rows
                ' The header control sum and transaction count cover every row of the remittance.
                ' They therefore equal the sum of the per-due-date totals gathered earlier.
                xControlSuma = xControlSuma + xDr("CarImport")
                xNbOfTxs = xNbOfTxs + 1
            Next
            With xClsSepa19Xml_Document
                ' The creditor bank comes from the code in the header text box. It supplies the
                ' SEPA creditor identifier, the IBAN parts and the BIC used in the header and
                ' payment blocks.
                xClsBanc.Carregar(LaActual, txtRemCapBanc.Text)
                ' In the custom format, T is not a format letter, so it appears literally between
                ' the date and the time.
                .GrpHdr_CreDtTm = Format(xDataActual, "yyyy-MM-ddTHH:mm:ss")
                .GrpHdr_CtrlSum = xControlSuma
                .GrpHdr_InitPty_Id_OrgId_Othr_Id = xClsBanc.BanIdentificadorSEPA
                ' The initiating party name is the company's tax name, upper-cased and with
                ' accents removed.
                .GrpHdr_InitPty_Nm = UCase(MajNoAccents(LaActual.NomFiscal))
                .GrpHdr_MsgId = xIdentificadorMissatge
                .GrpHdr_NbOfTxs = xNbOfTxs
                ' The CORE scheme is written when the 19.14 option is checked. Otherwise B2B is
                ' written. The payment blocks use the same rule.
                .GrpHdr_InitPty_Id_OrgId_Othr_SchmeNm_Cd = IIf(optSepa19_14XML.Checked, "CORE", "B2B")
                ' BlocInici is the opening text of the document. The matching BlocFinal is written
                ' only after every payment block is closed.
                PrintLine(xFileNouNumero, .BlocInici)
            End With

            '************************************************************************************************************************************
            'RECORREM SEGONS EL NOMBRE DE VENCIMENTS DIFERENTS QUE HI HAGI PER TRACTAR-LOS INDIVIDUALMENT
            '************************************************************************************************************************************
            For i As Integer = 0 To xIndexDetall - 1
                'Escrivim el bloc inici de la part específica PAIXMENT
                With xClsSepa19Xml_PmtInf
                    ' One payment-information block per distinct due date. Its count and control
                    ' sum come from the summary slot i, and its requested collection date is that
                    ' due date.
                    .BtchBookg = True
                    .Cdtr_Nm = UCase(MajNoAccents(LaActual.NomFiscal))
                    .Cdtr_PstlAdr_AdrLine = MajNoAccents(LaActual.Adreça) & " " & UCase(MajNoAccents(LaActual.CodiPostal)) & " " & UCase(MajNoAccents(LaActual.Població))
                    .Cdtr_PstlAdr_Ctry = "ES"
                    ' The creditor IBAN is built by joining the bank's IBAN prefix, entity,
                    ' office, control digits and account number.
                    .CdtrAcct_Id_IBAN = xClsBanc.BanIbanPrefix & xClsBanc.BanCCEntitat & xClsBanc.BanCCOficina & xClsBanc.BanCCControl & xClsBanc.BanCCCompte
                    .CdtrAgt_FinInstnId_BIC = xClsBanc.BanBIC
                    .CdtrSchmeId_Id_PrvtId_Othr_Id = xClsBanc.BanIdentificadorSEPA
                    .CtrlSum = xLíniesImports(i)
                    .NbOfTxs = xLíniesQuants(i)
                    ' The payment block ID is the message identifier, a dash and the 1-based block
                    ' number. For example, the second due date gets "-2".
                    .PmtInfId = xIdentificadorMissatge & "-" & (i + 1)
                    .PmtTpInf_LcLInstrm_Cd = IIf(optSepa19_14XML.Checked, "CORE", "B2B")
                    .ReqdColltnDt = xLíniesDates(i)
                    PrintLine(xFileNouNumero, .BlocInici)
                End With

                '************************************************************************************************************************************
                For Each xDr In xDataTable.Rows
                    '************************************************************************************************************************************
                    'GENEREM EL BLOC DEL DETALL PER AQUEST VENCIMENT
                    '************************************************************************************************************************************
                    If xDr("CarVenciment") = xLíniesDates(i) Then                                                                       'Tria quin moviment s'ha d'afegir al primer presentat
                        ' Appending "" turns a null database value into an empty string, so null
                        ' and blank item descriptions are handled alike.
                        If (xDr("CarConcepteDescriptiuRebut") & "") = "" Then
                            ' pbTriat selects the fallback description: 0 builds it from the
                            ' invoice, 1 uses the remittance description and 2 uses the standard
                            ' text from the dialog. Any other value leaves xDescripcioRebut as it
                            ' was for the previous item.
                            Select Case pbTriat
                                Case 0  'Números, sèrie i factura
                                    xDescripcioRebut = "Factura num. " & Trim(Trim(xDr("FacSerie")) & " " & xDr("FacNúmero") & " / " & xDr("CarFacturaEfecte"))
                                Case 1  'Descripció de la remesa
                                    xDescripcioRebut = txtRemCapDescripció.Text
                                Case 2  'Descripció estàndar general
                                    xDescripcioRebut = pbTriatDescripció
                            End Select
                        Else
                            xDescripcioRebut = xDr("CarConcepteDescriptiuRebut")
                        End If

                        With xClsSepa19Xml_DrctDbtTxInf
                            .Dbtr_Nm = UCase(MajNoAccents(xDr("ComDescripció") & ""))
                            .Dbtr_PstlAdr_Ctry = "ES"
                            ' The debtor IBAN is the stored prefix followed by the item's account
                            ' code. That prefix was checked against dcIBAN earlier in this method.
                            .DbtrAcct_Id_IBAN = xDr("CarIbanPrefix") & xDr("CarCCBanc") & ""
                            .DbtrAgt_FinInstnId_BIC = xDr("CarBic") & ""
                            ' The fixed date in the code is the default mandate signature date. A
                            ' stored signature date replaces it only when it is a valid date later
                            ' than that default.
                            .DrctDbtTx_MndtRltdInf_DtOfSgntr = #10/31/2009#
                            If IsDate(xDr("CarMandatDataSignatura")) Then
                                If xDr("CarMandatDataSignatura") > #10/31/2009# Then .DrctDbtTx_MndtRltdInf_DtOfSgntr = xDr("CarMandatDataSignatura")
                            End If
                            If (xDr("CarMandatReferència") & "") = "" Then
                                .DrctDbtTx_MndtRltdInf_MndtId = Trim(Replace(UCase(xDr("FacSerie") & ""), "@AGRUP", "Q")) & Trim(xDr("FacNúmero") & "-" & xDr("CarFacturaEfecte"))
                            Else
                                .DrctDbtTx_MndtRltdInf_MndtId = xDr("CarMandatReferència") & ""
                            End If
                            .InstdAmt = xDr("CarImport")
                            ' EndToEndId is the message identifier, the 1-based block number and
                            ' the same series-number-line suffix. For example, with block 1 that
                            ' is the identifier followed by "1A12-1". The instruction ID reuses
                            ' this value.
                            .PmtId_EndToEndId = xIdentificadorMissatge & (i + 1) & Trim(Replace(UCase(xDr("FacSerie") & ""), "@AGRUP", "Q")) & Trim(xDr("FacNúmero") & "-" & xDr("CarFacturaEfecte"))
                            .PmtId_InstrId = .PmtId_EndToEndId
                            ' The unstructured remittance text is kept to at most 140 characters,
                            ' with accents removed.
                            .RmtInf_Ustrd = Strings.Left(MajNoAccents(xDescripcioRebut), 140)
                            ' BlocComplet is the full text of one transaction, written on its own
                            ' line.
                            PrintLine(xFileNouNumero, .BlocComplet)

                        End With
                    End If
                Next
                '************************************************************************************************************************************
                'TANQUEM EL BLOC FINAL DEL BLOC D'INSTRUCCIONS
                '************************************************************************************************************************************
                PrintLine(xFileNouNumero, xClsSepa19Xml_PmtInf.BlocFinal)
            Next

            '************************************************************************************************************************************
            'TANQUEM EL BLOC FINAL DEL FITXER
            '************************************************************************************************************************************
            PrintLine(xFileNouNumero, xClsSepa19Xml_Document.BlocFinal)

            '************************************************************************************************************************************
            'TANQUEM EL FITXER XML\
            '************************************************************************************************************************************
            FileClose(xFileNouNumero)


            '************************************************************************************************************************************
            'Tanquem tots els objectes amb la BD
            '************************************************************************************************************************************
            xConnexioAdo.Close()
            ' Success path: the database objects are released only after the XML file is closed.
            xConnexioAdo.Dispose()
            xData_Adapter.Dispose()
            xDataTable.Dispose()

            ' The cursor is reset before the final message, because the wait cursor was set when
            ' validation started.
            Me.Cursor = Cursors.Default
            MsgBox("Procés finalitzat.", MsgBoxStyle.OkOnly)
        Catch ex As Exception
            'Control d'errors amb l'objecte Err amb la descripció de l'error
            If xFileNouNumero <> 0 Then FileClose(xFileNouNumero)
            ' The error path closes the file if it was opened, then releases the database objects.
            ' A partly written XML file is left on disk.
            xConnexioAdo.Close()
            xConnexioAdo.Dispose()
            xData_Adapter.Dispose()
            xDataTable.Dispose()
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor for the current row's item. zModificarEfecte then reloads the grid and
    ''' returns to that row.
    ''' </summary>
    Private Sub btnModificarEfecte_Click(sender As Object, e As EventArgs) Handles btnModificarEfecte.Click
        '************************************************************************************************************************************
        If Not IsNothing(dgv1.CurrentRow) Then
            zModificarEfecte(dgv1.CurrentRow.Cells("CarId").Value)
        End If
    End Sub

    Private Sub btnNouEfecte_Click(sender As Object, e As EventArgs) Handles btnNouEfecte.Click
        '************************************************************************************************************************************
        'DEFINICIO VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xCarId As Long
        ' Set to False when the picked CarId is already in the grid, so adding the same item twice
        ' is avoided.
        Dim xNou As Boolean
        ' Gathers only the picked CarIds that are not yet in the remittance, and is passed as a
        ' whole to AfegirEfectes.
        Dim xCol As New Collection
        Dim xFrm As New frmCCCarteraTria
        '************************************************************************************************************************************
        Try
            '************************************************************************************************************************************
            'Carreguem la col·lecció de rebuts que cal afegir a la remesa per no fer-los sortir a la selecció de rebuts per afegir
            '************************************************************************************************************************************
            pbTriats.Clear()
            ' The portfolio list is reused as a picker: its menu, toolbar and exit button are
            ' hidden and Accept/Cancel are shown. Limiting it to one fiscal year is requested with
            ' mUnSolExercici. The chosen CarIds come back in the shared pbTriats collection, which
            ' is cleared beforehand.
            With xFrm
                .MenuStrip1.Visible = False
                .ToolStrip1.Visible = False
                .btnSortir.Visible = False
                .btnAcceptar.Visible = True                                                                 'Permetrem les accions d'invocació de programes
                .btnCancelar.Visible = True                                                                 'Permetrem les accions d'invocació de programes

                .mUnSolExercici = True
                .ShowDialog()
                '**** Carreguem la col.lecció de controls que cridaran la cartera de rebuts per assignar-los a la remesa **************************************************************************************
            End With
            xFrm.Dispose()
            ' An empty pbTriats, for example when the picker was cancelled, leaves the remittance
            ' untouched.
            If pbTriats.Count > 0 Then

                ' Each chosen CarId is compared with every grid row. The inner loop stops at the
                ' first match, and only unmatched ids are collected.
                For Each xCarId In pbTriats
                    xNou = True
                    For Each xRow As DataGridViewRow In dgv1.Rows
                        If xRow.Cells("CarId").Value = xCarId Then xNou = False : Exit For 'Sortim quan el trobem
                    Next

                    If xNou Then xCol.Add(xCarId)
                Next

                ' Adding, saving and reloading happen only when at least one new item was found,
                ' so picking only items already in the remittance changes nothing.
                If xCol.Count > 0 Then
                    mClsRemesa.AfegirEfectes(LaActual, xCol)
                    zDesarRemesa()
                    zCarregarRemesa()
                End If

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Sign 1 posts the remittance: item amounts go out as they are and the items are marked with
    ''' situation "C".
    ''' </summary>
    Private Sub btnComptabilitzar_Click(sender As Object, e As EventArgs) Handles btnComptabilitzar.Click
        '************************************************************************************************************************************
        zComptabilitzar(1)
    End Sub

    ''' <summary>
    ''' Sign -1 posts a reversing entry with negated amounts, clears the item situations and sets
    ''' the header's posting id back to 0, which unlocks the form.
    ''' </summary>
    Private Sub btnDescomptabilitzar_Click(sender As Object, e As EventArgs) Handles btnDescomptabilitzar.Click
        '************************************************************************************************************************************
        zComptabilitzar(-1)
    End Sub

    ''' <summary>
    ''' The whole remittance is deleted only after a Yes, which is not the default button.
    ''' </summary>
    Private Sub btnEliminarRemesa_Click(sender As Object, e As EventArgs) Handles btnEliminarRemesa.Click
        '************************************************************************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xMissatge As String = Trad("Segur que voleu suprimir TOTA aquesta remesa ?{ES}Seguro que desea suprimir TODA esta remesa ?")
        '************************************************************************************************************************************
        If MsgBox(xMissatge, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' The form closes only when Eliminar reports success. FormClosing then still copies
            ' the fields into mClsRemesa and runs its pending-change check.
            If mClsRemesa.Eliminar(LaActual) Then Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Asks for one new due date and applies it to every selected item, saving each item on its
    ''' own.
    ''' </summary>
    Private Sub btnCanviVenciment_Click(sender As Object, e As EventArgs) Handles btnCanviVenciment.Click
        '************************************************************************************************************************************
        'DECLARACIONS DE VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xDataVenciment As Date
        Dim xInput As String
        Dim xMissatgeError As String
        Dim xCliupdCarId As Long = 0
        Dim xCliupd As New clsGwCCEfecte

        Try
            If dgv1.Rows.Count = 0 Then Exit Sub
            ' With no selected rows, the current row is selected, so the action also works on a
            ' single focused row.
            If dgv1.SelectedRows.Count = 0 Then If Not IsNothing(dgv1.CurrentRow) Then dgv1.CurrentRow.Selected = True

            If dgv1.SelectedRows.Count > 0 Then
                xMissatgeError = Trad("Entreu la nova data de venciment a aplicar als efectes seleccionants{ES}Entre la nueva fecha de vencimiento a aplicar a los efectos seleccionados")
                xInput = InputBox(xMissatgeError)
                xMissatgeError = ""
                ' Digit-only input of 6 or 8 characters gets slashes inserted. DDMMYY becomes
                ' DD/MM/YY and DDMMYYYY becomes DD/MM/YYYY. IsDate and CDate then parse the text
                ' using the current culture.
                If IsNumeric(xInput) And (Len(xInput) = 6 Or Len(xInput) = 8) Then xInput = Strings.Left(xInput, 2) & "/" & Mid(xInput, 3, 2) & "/" & Mid(xInput, 5)
                If Not IsDate(xInput) Then
                    ' Empty input, which is also what Cancel returns, shows only the cancelled
                    ' message. Text that is not a date is also echoed back in brackets.
                    If Len(xInput) > 0 Then xMissatgeError = Trad(106, "L'expressió no és una Data") & " : [" & xInput & "]" & fCR(1)
                    MsgBox(xMissatgeError & Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                '************************************************************************************************************************************
                xDataVenciment = CDate(xInput)                                                              'A partir d'aquí ja tenim la data canviada
                '************************************************************************************************************************************
                Me.Cursor = Cursors.WaitCursor
                '************************************************************************************************************************************
                For Each xFila As DataGridViewRow In dgv1.SelectedRows
                    ' A single item object is reused: for each selected row it loads the item by
                    ' CarId, sets the new due date and saves. There is no overall transaction, so
                    ' if an error stops the loop, the rows already saved keep the new date.
                    With xCliupd
                        xCliupdCarId = xFila.Cells("CarId").Value                                                                                       'Recupero la clau del moviment seleccionat
                        .Carregar(LaActual, xCliupdCarId)
                        .CarVenciment = xDataVenciment
                        .Desar(LaActual)
                    End With
                Next
                ' After the loop, the grid reloads and moves to the last item processed.
                zCarregarEfectesRemesa(xCliupdCarId)
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnLlistar_Click(sender As Object, e As EventArgs) Handles btnLlistar.Click
        ' The wait cursor covers the save and the report setup. It is reset after the viewer is
        ' shown or when an error is caught.
        Me.Cursor = Cursors.WaitCursor
        '****************************************************************************************************************************************
        'DEFINICIO VARIABLES LOCALS
        '****************************************************************************************************************************************
        Dim xFrm As New frmCrViewer
        Dim xTableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim xTableLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim xConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        Dim xCryTable As CrystalDecisions.CrystalReports.Engine.Tables
        Dim xCryTableI As Object
        '****************************************************************************************************************************************
        Try
            '****************************************************************************************************************************************
            'Abans de visualitzar l'informe desem les dades per poder reflectir l'estat en què es trobin les modificacions per obtenir l'informe
            '****************************************************************************************************************************************
            If Not zDesarRemesa() Then Exit Sub

            With xFrm
                '************************************************************************************************************************
                'Assignem el nom de l'informe a carregar
                '************************************************************************************************************************
                .mCryRpt.Load(Application.StartupPath & "\ccRemesa.rpt")
                '************************************************
                'Fixem els valors de connexió
                '************************************************
                With xConnectionInfo
                    ' The database path and password of the current company are applied to every
                    ' table of the report.
                    .DatabaseName = LaActual.Camí
                    .Password = LaActual.PasswordMDB
                End With
                '************************************************
                'Assignem els camps de la consulta
                '************************************************
                xCryTable = .mCryRpt.Database.Tables

                ' Each report table gets its logon info replaced with the company connection
                ' before the report runs.
                For Each xCryTableI In xCryTable
                    xTableLogOnInfo = xCryTableI.LogOnInfo
                    xTableLogOnInfo.ConnectionInfo = xConnectionInfo
                    xCryTableI.ApplyLogOnInfo(xTableLogOnInfo)
                Next
                '************************************************
                'Carreguem les variables de l'informe
                '************************************************
                PasParamCR(.mCryRpt, "pIdioma", LaActual.Idioma)
                ' The report receives the language, the company name and the remittance key from
                ' mClsRemesa, not from mRemCapId.
                PasParamCR(.mCryRpt, "pNomEmpresa", LaActual.Nom)
                PasParamCR(.mCryRpt, "pRemesa", mClsRemesa.RemCapId)
                '************************************************
                'Assignem l'estructura creada al CrystalReportViewer per veure els resultats
                '************************************************
                With .CrystalReportViewer1
                    ' Hides the viewer's side panel so the report uses the full width.
                    .ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None                         'per amagar els arbre de seccions
                    .ReportSource = xFrm.mCryRpt
                    .Refresh()
                End With
                '************************************************
                'Afegim el títol d'aquest formulari al de l'informe
                '************************************************
                .Text &= ":  " & Me.Text
                '************************************************
                'Visualitzem l'informe
                '************************************************
                .Show()
                ' The viewer is opened with Show, not ShowDialog, so this form stays usable while
                ' the report is open.
                Me.Cursor = Cursors.Default
            End With
        Catch ex As Exception 'fi del try i control d'errors
            Me.Cursor = Cursors.Default
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' TriaBanc opens a bank picker starting from the current code. An empty return or the same
    ''' code means nothing changed.
    ''' </summary>
    Private Sub btnTriaBanc_Click(sender As Object, e As EventArgs) Handles btnTriaBanc.Click
        '****************************************************************************************************************************************
        Dim xBanCodi As String

        xBanCodi = TriaBanc(txtRemCapBanc.Text)                                         'Obrim una finestra per triar el codi del banc
        ' Only a different, non-empty code updates the text box and the bank details shown.
        If (xBanCodi <> txtRemCapBanc.Text) And (xBanCodi <> "") Then                             'Si han triat un compte
            txtRemCapBanc.Text = xBanCodi                                                   'Actualitzem el comptable amb valor triat
            zMostrarDadesBanc()                                                             'I mostrem les dades del banc
        End If
    End Sub

    ''' <summary>
    ''' Records the selected items as returned unpaid. First it checks their situation, then
    ''' confirms with a summary. A dialog collects the posting date and description, and
    ''' zProcessarImpagats then posts the entry and creates replacement items.
    ''' </summary>
    Private Sub btnImpagats_Click(sender As Object, e As EventArgs) Handles btnImpagats.Click
        '************************************************************************************************************************************
        'DECLARACIO VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xContadorSelected As Long = 0
        Dim xAcumulador As Double = 0
        Dim xCanviarSituacio As Boolean = False
        Dim xMissatge11 As String = ""
        Dim xMissatge12 As String = ""
        '************************************************************************************************************************************
        Try
            '****************************************************************************************************************************************
            If dgv1.SelectedRows.Count = 0 Then If Not IsNothing(dgv1.CurrentRow) Then dgv1.CurrentRow.Selected = True
            ' Still nothing selected after trying the current row, which means the grid is empty.
            If dgv1.SelectedRows.Count = 0 Then Exit Sub
            '************************************************************************************************************************************
            For Each xFila As DataGridViewRow In dgv1.SelectedRows
                ' Builds one summary line per selected item: series/number.line, due date, amount
                ' and client name. The total amount and the item count are accumulated alongside.
                xMissatge12 += Trim(xFila.Cells("FacSerie").Value) & "/" & Trim(xFila.Cells("FacNúmero").Value) & "." & Trim(xFila.Cells("CarFacturaEfecte").Value) & "   Venc:" & xFila.Cells("CarVenciment").Value & "   " & xFila.Cells("CarImport").Value & " €   " & xFila.Cells("ComDescripcio").Value & fCR(1)
                xAcumulador += xFila.Cells("CarImport").Value
                xContadorSelected += 1
                ' Returning is allowed only for items in situation "C", compared ignoring case,
                ' with null treated as empty. One selected item in any other situation cancels the
                ' whole operation.
                If UCase(xFila.Cells("CarSituació").Value & "") <> "C" Then xCanviarSituacio = True
            Next

            '************************************************************************************************************************************
            If xCanviarSituacio Then
                ' These texts are written out in Catalan when the current language is "CA", and in
                ' Spanish otherwise, instead of going through Trad.
                If pbIdiomaActual = "CA" Then
                    xMissatge12 = "ATENCIÓ!!" & fCR(2) & "Només es poden notificar com a IMPAGATS efectes que estiguin en situació COBRAT."
                Else
                    xMissatge12 = "ATENCIÓN!!" & fCR(2) & "Solo pueden notificarse como IMPAGADOS efectos que estén en situación COBRADO."
                End If
                xMissatge12 = xMissatge12 & fCR(2) & Trad(3.002, "Procés cancelat")
                MsgBox(xMissatge12, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            '************************************************************************************************************************************
            If pbIdiomaActual = "CA" Then
                ' The single-item message adds a hint on selecting several rows with Ctrl. The
                ' multi-item message shows the count instead.
                If xContadorSelected = 1 Then
                    xMissatge12 = "Heu seleccionat un únic efecte com a IMPAGAT," & fCR(1) & "per un import de:   " & Format(xAcumulador, "standard") & " €" & fCR(2) & xMissatge12 & fCR(2) & "(Podeu seleccionar més d'un efecte a la vegada, clicant sobre la casella de la primera" & fCR(1) & "columna, a l'esquerra de la sèrie, i mantenint premuda simultàniament la tecla 'Ctrl')." & fCR(2) & "Voleu continuar ?"
                Else
                    xMissatge12 = "Heu seleccionat   " & Trim(xContadorSelected) & "   efectes com a IMPAGATS," & fCR(1) & "per un import total de:   " & Format(xAcumulador, "standard") & " €" & fCR(2) & xMissatge12 & fCR(2) & "Voleu continuar ?"
                End If
            Else
                If xContadorSelected = 1 Then
                    xMissatge12 = "Ha seleccionado un único efecto como IMPAGADO," & fCR(1) & "por un importe de:   " & Format(xAcumulador, "standard") & " €" & fCR(2) & xMissatge12 & fCR(2) & "(Puede seleccionar más de un efecto a la vez, clicando sobre la casilla de la primera" & fCR(1) & "columna, a la izquierda de la serie, y manteniendo pulsada simultaneamente la tecla 'Ctrl')." & fCR(2) & "Desea continuar ?"
                Else
                    xMissatge12 = "Ha seleccionado   " & Trim(xContadorSelected) & "   efectos como IMPAGADOS," & fCR(1) & "por un importe total de:   " & Format(xAcumulador, "standard") & " €" & fCR(2) & xMissatge12 & fCR(2) & "Desea continuar ?"
                End If
            End If

            '************************************************************************************************************************************
            If MsgBox(xMissatge12, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                '************************************************************************
                xMissatge11 = Trad("Impagat{ES}Impagado") & " remesa " & Trim(txtRemCapId.Text)
                ' The dialog is pre-filled with a description naming the remittance, today's date,
                ' the total, the bank name and a fixed-width preview of the posting.
                Dim xFrm = New frmCCRemesaImpagats
                With xFrm
                    .txtDescripcio.Text = xMissatge11
                    .dtpData.Value = Today.Date
                    .txtImport.Text = xAcumulador
                    .lblNomBanc.Text = lblBanNom.Text
                    ' The preview header uses columns 11, 10, 36 and 16 characters wide for date,
                    ' account, description and control, followed by the D and H column labels.
                    .mMostra = Strings.Left(Trad(8, "Data") & Space(11), 11) & Strings.Left(Trad(9, "Compte") & Space(10), 10) & Strings.Left(Trad(10, "Descripció") & Space(36), 36) & Strings.Left(Trad(17, "Control") & Space(16), 16) & Space(9) & "D  " & Space(9) & "H  " & vbCrLf
                    ' The bank line shows the remittance account and the total right-aligned in 12
                    ' characters. For example, 150.5 becomes seven spaces followed by "150.5".
                    ' #Data# and #Descripcio# are left as literal markers in the text.
                    .mMostra &= "#Data# " & Strings.Left(lblRemCapCaixa.Text & Space(10), 10) & "#Descripcio# " & Space(15) & Space(12) & Strings.Right(Space(12) & Trim(xAcumulador), 12) & fCR(1)
                    For Each xFila As DataGridViewRow In dgv1.SelectedRows
                        ' Each item line shows the client account, the #Descripcio_NomBanc#
                        ' marker, series/number padded to 15 characters and the amount with a
                        ' leading minus sign, right-aligned in 12.
                        .mMostra &= Space(11) & Strings.Left(xFila.Cells("FacClient").Value & Space(10), 10) & "#Descripcio_NomBanc# " & Strings.Left(Trim(xFila.Cells("FacSerie").Value) & "/" & Trim(xFila.Cells("FacNúmero").Value) & Space(15), 15) & Space(12) & Strings.Right(Space(12) & "-" & Trim(xFila.Cells("CarImport").Value), 12) & fCR(1)
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
                xFrm = Nothing
                '************************************************************************
                If pbTriat Then
                    ' After the dialog, pbTriat is read as a Boolean for the user's acceptance.
                    ' zProcessarImpagats also reads the posting date and description from
                    ' pbTriatDate and pbTriatDescripció, which the dialog is expected to set.
                    zProcessarImpagats()
                Else
                    MsgBox(Trad(3.002, "Procés cancelat"), MsgBoxStyle.OkOnly)
                End If
                '************************************************************************
                zCarregarEfectesRemesa()                                                   'Actualitzem la informació mostrada

            Else
                ' A No on the summary cancels without opening the dialog or reloading the grid.
                MsgBox(Trad(3.002, "Procés cancelat"), MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            '************************************************************************************************************************************
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Closes only when the save succeeds. FormClosing then runs its pending-change check once more
    ''' and saves the window geometry.
    ''' </summary>
    Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
        '************************************************************************************************************************************
        If zDesarRemesa() Then Me.Close()
    End Sub

    Private Sub txtRemCapBanc_Validated(sender As Object, e As EventArgs) Handles txtRemCapBanc.Validated

        ' Runs after the user leaves the bank field with valid input. It looks up the typed value
        ' and, if a bank is found, replaces it with the bank code.
        zMostrarDadesBanc()

    End Sub
#End Region

#Region "Procediments Locals"
    '********************************************************************************************************************************
    ' zActualitzarClsRemesa permet actualitzar a la classe els valors del formulari abans de desar-los
    '********************************************************************************************************************************
    Private Sub zActualitzarClsRemesa()

        ' Copies the editable header fields into mClsRemesa. zDesarRemesa and FormClosing call it
        ' before saving or checking for pending changes.
        With mClsRemesa
            .RemCapData = dtpRemCapData.Value
            .RemCapBanc = txtRemCapBanc.Text
            .RemCapCaixa = lblRemCapCaixa.Text
            ' After every load, txtRemCapImport holds the grid total formatted "#,0.00", so the
            ' stored remittance amount is the recomputed item sum. CDbl accepts the group
            ' separators of the current culture. Text that is not numeric throws, and the caller's
            ' Catch reports it.
            .RemCapImport = CDbl(txtRemCapImport.Text)
            .RemCapDescripció = txtRemCapDescripció.Text
        End With

    End Sub

    '********************************************************************************
    ' Obtenim el centre de cost predeterminat per al compte
    '********************************************************************************
    Private Function zAplicarCentreCost(ByVal xCompte As String, ByVal xComptabilitat As clsGwComptabilitat) As String
        '***********************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '***********************************************************************************
        Dim xCentreCostPredeterminat As String = ""
        ' Holds the message text. The returned value is the default cost centre, or empty when the
        ' ledger has none.
        Dim xMissatge As String = ""
        '***********************************************************************************
        Try
            '***********************************************************************************
            'En el cas que ho requereixi cal actualitzar el CC segons el compte del banc
            '***********************************************************************************
            If Not (xComptabilitat.CentreCostPredeterminat & "" = "") Then
                ' When the ledger has a default cost centre, the user is told it will be applied.
                ' "#" is replaced by the account code and the centre is appended to the message.
                xMissatge = "Al compte # li cal un centre de cost." & fCR(1) & "se li aplicarà el centre de cost {ES}La cuenta # precisa de un centro de coste." & fCR(1) & "se le aplicará el centro de coste "
                xMissatge = Replace(Trad(xMissatge), "#", xCompte)
                MsgBox(xMissatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                ' This value becomes the cost centre of the bank line in zComptabilitzar.
                xCentreCostPredeterminat = xComptabilitat.CentreCostPredeterminat
            Else
                ' With no default cost centre, an empty string is returned, and zComptabilitzar
                ' cancels the posting when it sees that.
                xMissatge = "Al compte # li cal un centre de cost i aquesta comptabilitat no té cap centre de cost predeterminat.{ES}La cuenta # precisa de un centro de coste y esta contabilidad no cuenta con ningún centro de coste predeterminado."
                xMissatge = Replace(Trad(xMissatge), "#", xCompte)
                MsgBox(xMissatge & xComptabilitat.CentreCostPredeterminat, MsgBoxStyle.Exclamation)
                xCentreCostPredeterminat = ""
            End If
        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        '************************************************************************************************************************************
        Return xCentreCostPredeterminat
        '************************************************************************************************************************************
    End Function

    '********************************************************************************
    ' zBloquejarControls     Bloqueja o permet l'edició segons si la remesa és comptabilitzada
    '********************************************************************************
    Private Sub zBloquejarControls()
        '********************************************************************************
        'Ens assegurem que els controls de comptabilització estiguin ben situats
        '********************************************************************************
        btnDescomptabilitzar.Location = btnComptabilitzar.Location

        ' A nonzero RemCapAscIdCap marks a posted remittance. Header fields become read-only and
        ' the item actions are hidden. Both posting buttons share one position, set just above, so
        ' at most one shows: reversal only for positive ids, posting only when the id is 0.
        If mClsRemesa.RemCapAscIdCap <> 0 Then
            dtpRemCapData.Enabled = False
            txtRemCapBanc.ReadOnly = True
            btnTriaBanc.Visible = False
            txtRemCapDescripció.ReadOnly = True
            btnComptabilitzar.Visible = False
            btnDescomptabilitzar.Visible = mClsRemesa.RemCapAscIdCap > 0
            ' A posted remittance shows its label on the form's normal background. A pending one
            ' shows a yellow warning.
            lblPendentDeComptabilitzar.BackColor = Me.BackColor
            lblPendentDeComptabilitzar.Text = Trad("Remesa comptabilitzada{ES}Remesa contabilizada")
            btnEliminarEfecte.Visible = False
            btnEliminarRemesa.Visible = False
            btnNouEfecte.Visible = False
            btnModificarEfecte.Visible = False
            btnCanviVenciment.Visible = False
        Else
            dtpRemCapData.Enabled = True
            txtRemCapBanc.ReadOnly = False
            btnTriaBanc.Visible = True
            txtRemCapDescripció.ReadOnly = False
            btnComptabilitzar.Visible = True
            btnDescomptabilitzar.Visible = False
            lblPendentDeComptabilitzar.BackColor = Color.Yellow
            lblPendentDeComptabilitzar.Text = Trad("Pendent de comptabilitzar{ES}Pendiente de contabilizar")
            btnEliminarEfecte.Visible = True
            btnEliminarRemesa.Visible = True
            btnNouEfecte.Visible = True
            btnModificarEfecte.Visible = True
            btnCanviVenciment.Visible = True
        End If
    End Sub

    '********************************************************************************
    ' Procediment de càrrega de la remesa
    '********************************************************************************
    Private Sub zCarregarRemesa()

        Try
            ' A fresh object discards any state left from the previous load, such as collections
            ' and flags, before loading the remittance with key mRemCapId.
            mClsRemesa = New clsGWCCRemesa

            mClsRemesa.Carregar(LaActual, mRemCapId)
            With mClsRemesa
                '************************************************************************
                ' Mostrem les dades obtingudes per pantalla
                '************************************************************************
                txtRemCapId.Text = mRemCapId
                txtRemCapBanc.Text = .RemCapBanc
                ' The bank name, formatted IBAN and ledger account description come from the bank
                ' and cash account objects that Carregar prepares.
                lblBanNom.Text = .ClsBanc.BanNom
                lblxIBAN444210.Text = .ClsBanc.xIBAN_4_4_4_2_10
                lblRemCapCaixa.Text = .RemCapCaixa
                lblComDescripció.Text = .ClsCaixa.ComDescripció
                txtRemCapDescripció.Text = .RemCapDescripció
                ' An unset remittance date, equal to pbDataBuida, shows as today, so a new
                ' remittance starts with today's date.
                dtpRemCapData.Value = IIf(.RemCapData = pbDataBuida, Today, .RemCapData)
                ' The stored amount is shown only briefly: zCarregarEfectesRemesa, called next,
                ' replaces it with the sum of the loaded items.
                txtRemCapImport.Text = .RemCapImport

            End With
            ' Items are loaded before zBloquejarControls runs, so the grid and totals are filled
            ' before the buttons are shown or hidden according to the posting state.
            zCarregarEfectesRemesa()


            '************************************************************************
            ' Bloquegem o permetem l'edició segons l'estat de la remesa
            '************************************************************************
            zBloquejarControls()
            '************************************************************************

        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    '********************************************************************************
    'Carreguem en l'objecte col·lecció tots els efectes de la remesa
    '********************************************************************************
    Private Sub zCarregarEfectesRemesa(Optional ByVal xCarId As Long = 0)
        '********************************************************************************************************
        'DEFINICIÓ VARIABLES
        '********************************************************************************************************
        Dim xImport As Double = 0
        ' Counts the items added to the grid, for comparison with the class's own item count.
        Dim xQuants As Integer = 0
        '********************************************************************************************************
        Try
            '********************************************************************************************************
            lblProcésEnCurs.Text = Trad("Carregant la remesa.....{ES}Cargando la remesa.....")
            ' The progress label stays visible while the items are loading, and is hidden at the
            ' end or on error.
            lblProcésEnCurs.Visible = True
            '********************************************************************************************************
            dgv1.Rows.Clear()                                                       'Esborrem el grid
            Me.Cursor = Cursors.WaitCursor
            ' The class reloads its item collection here. The grid was already cleared just
            ' before, so rows are never added on top of old ones.
            mClsRemesa.CarregarEfectesColecció()                                    'Mirar que aquesta funció no es carregui abans de netejar el grid
            For Each xEfecte As clsGwCCEfecte In mClsRemesa.ColEfectes
                With xEfecte
                    ' The values are passed in the grid's column order, from FacSerie to CarId, so
                    ' index 18 receives the key.
                    dgv1.Rows.Add(.ClsFactura.FacSerie, .ClsFactura.FacNúmero, .CarFacturaEfecte, .ClsFactura.FacData, .CarVenciment,
                                  .CarImport, .CarImportDivisa, .ClsFactura.FacDivisa, .CarFormaPaga,
                                  .CarSituació, .CarDataSituació, .ClsFactura.FacClient, .ClsFactura.ClsClient.ComDescripció,
                                  .CarIbanPrefix, .CarCCBanc, .CarBic, .CarConcepteDescriptiuRebut, .CarObservacions, .CarId)
                    xImport += .CarImport                                                                           'Sumem els imports dels efectes
                    xQuants = xQuants + 1
                End With
            Next
            ' Summing doubles leaves binary rounding residue, for example 0.1 + 0.2 gives
            ' 0.30000000000000004. Rounding to cents first keeps the comparison below from failing
            ' on such residue.
            xImport = Math.Round(xImport, 2)
            txtRemCapImport.Text = Format(xImport, "#,0.00")
            '********************************************************************************************************
            lblTotal.Text = Format(xImport, "#,0.00")
            ' Red marks a difference between the grid total and the class's own item sum
            ' xEfectesSuma. Otherwise the label takes the amount box's background.
            If xImport <> mClsRemesa.xEfectesSuma Then lblTotal.BackColor = Color.Red Else lblTotal.BackColor = txtRemCapImport.BackColor
            '********************************************************************************************************
            lblQuants.Text = xQuants
            ' Red likewise marks a difference between the rows added and the class's own count
            ' xEfectesQuants.
            If xQuants <> mClsRemesa.xEfectesQuants Then lblQuants.BackColor = Color.Red Else lblQuants.BackColor = lblProcésEnCurs.BackColor
            '********************************************************************************************************
            'Anem al registre que tenia el punter (si hi era, és clar)
            '********************************************************************************************************
            If xCarId <> 0 Then
                ' When a CarId was passed, the row holding it becomes current, through its
                ' invoice-number cell. This restores the user's position after edits.
                For Each xRow As DataGridViewRow In dgv1.Rows
                    If xRow.Cells("CarId").Value = xCarId Then dgv1.CurrentCell = xRow.Cells(1)
                Next
            End If
            '********************************************************************************************************
            Me.Cursor = Cursors.Default
            '********************************************************************************************************
            lblProcésEnCurs.Visible = False

        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try

    End Sub

    '****************************************************************************************************************************
    'Ens assegurem que no hi ha cap venciment fora d'exercici de conta 
    '****************************************************************************************************************************
    Private Function zComprovarExerciciActualVenciments() As Boolean
        '****************************************************************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '****************************************************************************************************************************
        Dim xRetorn As Boolean = False
        ' The message names the first due date found outside the fiscal year.
        Dim xMissatge As String
        '****************************************************************************************************************************
        Try
            '********************************************************************************************************
            'Controlem que no hi hagi cap canvi d'exercici
            '********************************************************************************************************
            For Each xFila As DataGridViewRow In dgv1.Rows                                              'xFila.Cells
                ' Stops at the first row whose due date is outside the current fiscal year,
                ' according to LaActual.ÉsExercici. The function then returns False.
                If Not LaActual.ÉsExercici(xFila.Cells("CarVenciment").Value) Then
                    xMissatge = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Hi ha venciments que no són de l'exercici actual: {ES}Hay vencimientos que no son del ejercicio actual: ") & xFila.Cells("CarVenciment").Value & fCR(2) & Trad(3.002, "Procés cancel·lat.")
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    Exit Function
                End If
            Next
            '********************************************************************************************************
            xRetorn = True

        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' An exception also returns False, so the posting does not continue after an
            ' unexpected error.
            Exit Function
        End Try
        '****************************************************************************************************************************
        Return xRetorn                                                                              'Retornem el resultat de l'execució
        '****************************************************************************************************************************
    End Function

    '********************************************************************
    ' Comptabilitzar o descomptabilitzar la remesa
    '********************************************************************
    Private Function zComptabilitzar(Optional ByVal xSigne As Integer = 1) As Boolean
        '***********************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '***********************************************************************************
        Dim xCentreCost As String = ""
        ' Separate from xCentreCost. The bank line's cost centre comes only from xCentreCost.
        Dim xCentreCostPredeterminat As String = ""
        Dim xMissatge As String = ""
        ' One account object is reused for the bank account check and then for each client account
        ' check.
        Dim xClsCompte As New clsGwCompte
        Dim xImportBanc As Double = 0
        Dim xRetorn As Boolean = False
        '***********************************************************************************

        Try

            ' Starts every run with cancellation off, since the flag is shared with
            ' zProcessarImpagats.
            mCancelar = False                                                                               'Cada comptabilització comença sense cancel·lar
            lblProcésEnCurs.Text = ""                                                                       'Esborrem la línia de connexió a la BBDD
            ' Saving first means the checks and the posting work on stored data that matches the
            ' screen. A failed save ends here.
            If Not zDesarRemesa() Then Exit Function                                                        'Desem abans de comptabilitzar

            '********************************************************************************************************
            If xSigne = -1 Then                                                                             'Si estem descomptabilitzant
                ' Reversal creates a new, opposite entry rather than deleting the old one, so it
                ' asks for confirmation with No as the default.
                If MsgBox(Trad("Segur que voleu fer un nou assentament de descomptabilització de la remesa ? {ES}Seguro que desea hacer un nuevo asiento de descontabilización de la remesa ?"), MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Function
            End If

            '********************************************************************************************************
            'Obtenim quants assentaments segons venciments diferents s'han de fer
            '********************************************************************************************************
            lblProcésEnCurs.Text = Trad("Comprovant la remesa.....{ES}Comprobando la remesa.....")    'Demostrem que estem recomptant les dades
            lblProcésEnCurs.Visible = True                                                              'Comptabilitza

            With mClsRemesa

                '********************************************************************************************************
                '1- Tenim data dins de l'exercici\
                '********************************************************************************************************
                If Not LaActual.ÉsExercici(.RemCapData) Then
                    ' The message shows the remittance date and the fiscal year's start and end
                    ' dates.
                    xMissatge = "(" & .RemCapData & ")" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.") & fCR(1) & LaActual.DataInici & " - " & LaActual.DataFi
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If

                '********************************************************************************************************
                '1- Tractament de data de bloqueig
                '********************************************************************************************************
                If LaActual.DataBloqueig <> pbDataBuida Then
                    ' When a lock date is set, a remittance dated on or before it cannot be posted
                    ' or reversed.
                    If .RemCapData <= LaActual.DataBloqueig Then
                        xMissatge = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:") & "  " & LaActual.DataBloqueig & fCR(1) & Trad(3.002, "Procés cancelat.")
                        MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                        lblProcésEnCurs.Visible = False
                        Exit Function
                    End If
                End If

                '********************************************************************************************************
                '2- Comprovem que la suma dels efectes quadra amb l'import de la remesa
                '********************************************************************************************************
                If Math.Round(.RemCapImport, 2) <> Math.Round(.xEfectesSuma, 2) Then
                    ' The header amount, which zActualitzarClsRemesa took from the grid total, and
                    ' the class's item sum must match once both are rounded to cents.
                    xMissatge = Trad("La suma d'efectes no quadra amb l'import de la remesa{ES}La suma de efectos no cuadra con el importe de la remesa")
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If

                '********************************************************************************************************
                '3- Comprovem que el compte de remesa sigui operatiu
                '********************************************************************************************************
                xClsCompte.Carregar(LaActual, .RemCapCaixa, Nothing)
                ' The bank's ledger account, shown in lblRemCapCaixa and stored as RemCapCaixa,
                ' must be operational. Otherwise focus goes to the bank field and posting stops.
                If Not xClsCompte.ComÉsOperatiu Then
                    txtRemCapBanc.Focus()
                    xMissatge = Trad("El compte del banc no és operatiu: {ES}La cuenta del banco no es operativa: ") & .RemCapCaixa
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If

                '********************************************************************************
                'Les remeses no apliquen centre de cost però en realitat pot demanar-ne un
                '********************************************************************************
                If xClsCompte.ComCalCentreCost Then
                    ' LaActual is passed as the ledger. An empty result means no cost centre is
                    ' available, which cancels the posting.
                    xCentreCost = zAplicarCentreCost(.RemCapCaixa, LaActual)
                    If xCentreCost = "" Then
                        lblProcésEnCurs.Visible = False
                        Exit Function
                    End If
                End If
            End With

            '********************************************************************************************************
            '4- Comprovem que els comptes de factura siguin operatius
            '********************************************************************************************************
            For Each xFila As DataGridViewRow In dgv1.Rows                                              'GRID amb les dades
                ' Each grid row's client account is loaded and must be operational. The label
                ' shows the client being checked, and Refresh repaints it during the loop.
                lblProcésEnCurs.Text = Trad("Comprovant la remesa.....{ES}Comprobando la remesa.....") & xFila.Cells("FacClient").Value
                lblProcésEnCurs.Refresh()
                xClsCompte.Carregar(LaActual, xFila.Cells("FacClient").Value, Nothing)
                If Not xClsCompte.ComÉsOperatiu Then
                    xMissatge = Trad("El compte de client no és operatiu: {ES}La cuenta de cliente no es operativa: ") & xFila.Cells("FacClient").Value
                    MsgBox(xMissatge, MsgBoxStyle.Exclamation)
                    lblProcésEnCurs.Visible = False
                    Exit Function
                End If
            Next

            '********************************************************************************
            '5- Comprovem que no hi hagi cap venciment fora d'exercici
            '********************************************************************************
            lblProcésEnCurs.Text = Trad("Comprovant la remesa.....{ES}Comprobando la remesa.....")    'Demostrem que estem recomptant les dades
            ' All due dates must fall in the current fiscal year, because each distinct due date
            ' becomes the date of one journal entry.
            If Not zComprovarExerciciActualVenciments() Then
                lblProcésEnCurs.Visible = False
                Exit Function
            End If

            '********************************************************************************************************
            'C1.2.     Seleccionem el diari a utilitzar a tots els assentaments.
            '********************************************************************************************************
            If Not EscollirDiariActiu(LaActual) Then
                ' EscollirDiariActiu sets LaActual.DiariActiuId. Every entry header created below
                ' uses it for its number and journal. Posting stops if no journal is chosen.
                lblProcésEnCurs.Visible = False
                Exit Function
            End If

            '********************************************************************************************************
            'Mostrem un missatge sobre les dates dels venciments
            '********************************************************************************************************
            Dim xLíniesDates As New Microsoft.VisualBasic.Collection()
            ' Returns the distinct due dates as a Visual Basic Collection. Its indexing is
            ' 1-based, so the single-date message reads item 1.
            xLíniesDates = mClsRemesa.RecompteDeDatesDeVenciment()
            ' One date means a single entry. Otherwise the message lists each date on its own line
            ' before asking to continue.
            If xLíniesDates.Count = 1 Then
                xMissatge = Trad("Es generarà un assentament amb data {ES}Se generará un asiento con fecha ") & xLíniesDates(1)
            Else
                xMissatge = Trad("Es generaran {ES}Se generaran ") & xLíniesDates.Count & Trad(" assentaments amb dates: {ES} asientos con fechas: ") & fCR(1)
                For Each xData As Date In xLíniesDates
                    xMissatge = xMissatge & xData & fCR(1)
                Next

            End If
            '********************************************************************************************************
            xMissatge = xMissatge & fCR(2) & Trad(202.001, "Voleu continuar ?")
            ' Only an explicit Yes proceeds to posting. Until here nothing has been written except
            ' the save at the start.
            If MsgBox(xMissatge, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                lblProcésEnCurs.Visible = False
                Exit Function
            End If

            '************************************************************************************
            Dim xCapçalera As New clsGwAssentCap                 'Objecte que desarà les capçaleres de l'assentament bancari no conciliat
            ' Loop variable over the reloaded item collection. After this loop it also drives the
            ' rollback loop.
            Dim xGwCCEfecte As New clsGwCCEfecte
            ' A single detail object is cleared and reused for every item line and for the bank
            ' line.
            Dim xDetall As New clsGwAssentDet                    'Objecte que desara les línies de detall de l'assentament bancari no conciliat
            Dim xLíniaDetall As Integer                          'Número de línia del detall de l'assentament

            '********************************************************************************************************
            'Comptabilitzem un assentament per cada data de venciment
            '********************************************************************************************************
            lblProcésEnCurs.Text = Trad("Comptabilitzant.....{ES}Contabilizando.....")          'Demostrem que estem creant el missatge
            lblProcésEnCurs.Refresh()
            '********************************************************************************************************
            For Each xData As Date In xLíniesDates
                ' Each due date gets its own entry, so the bank total and the line counter are
                ' reset for it.
                xImportBanc = 0 : xLíniaDetall = 0
                '********************************************************************************************
                'C1.2     Creem la capçalera de l'assentament bancari
                '********************************************************************************************
                With xCapçalera
                    ' The header object is reused for each date, so Buidar clears the previous
                    ' date's values before a new number is looked up.
                    .Buidar()

                    .ClsComptabilitat = LaActual
                    ' Looks up the next entry number for the chosen journal before the header is
                    ' inserted.
                    .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)           'Si ja tenim un de vàlid no el tornem a calcular
                    .AscData = xData
                    .AscDiari = LaActual.DiariActiuId   'Carreguem el diari per representar els moviments
                    ' If the header cannot be created, posting stops. Entries already completed
                    ' for earlier due dates stay posted.
                    If Not .CrearNouAssentCap Then                      'Insertem un assentament nou amb els camps informats al SQL server
                        MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                        Exit Function
                    End If
                End With
                '********************************************************************************************
                'C1.3     Creem el detall del banc
                '********************************************************************************************

                Me.Cursor = Cursors.WaitCursor
                ' The item collection is reloaded from storage for each date, so the situation
                ' changes saved for earlier dates are included.
                mClsRemesa.CarregarEfectesColecció()                                       'Mirar que aquesta funció no es carregui abans de netejar el grid
                For Each xGwCCEfecte In mClsRemesa.ColEfectes
                    ' Only items whose due date equals this entry's date are posted into it.
                    If xGwCCEfecte.CarVenciment = xData Then
                        lblProcésEnCurs.Text = Trad("Comptabilitzant.....{ES}Contabilizando.....") & xData & "  " & xGwCCEfecte.ClsFactura.xSèrie_i_Número
                        lblProcésEnCurs.Refresh()
                        '****************************************************************************************************************************
                        'Afegim una línia de detall\
                        '****************************************************************************************************************************
                        With xDetall
                            xLíniaDetall += 1
                            .Buidar()
                            .AsdIdCap = xCapçalera.AscIdCap
                            .AsdLínia = xLíniaDetall
                            .AsdCompte = xGwCCEfecte.ClsFactura.FacClient
                            .AsdCentreCost = ""
                            ' Client lines are credits ("H"). The bank line created after this
                            ' loop is the debit ("D").
                            .AsdDH = "H"
                            ' The description is kept to 35 characters: "CANCEL." when reversing,
                            ' the remittance description, the bank code and "v." with the date as
                            ' day/month/two-digit year.
                            .AsdDescripció = Strings.Left(IIf(xSigne = -1, "CANCEL.", "") & Trim(mClsRemesa.RemCapDescripció) & " " & Trim(mClsRemesa.RemCapBanc) & " " & "v." & Format(xData, "dd/MM/yy"), 35)
                            .AsdControl = Strings.Left(LTrim(Trim(xGwCCEfecte.ClsFactura.FacSerie) & "/" & Trim(xGwCCEfecte.ClsFactura.FacNúmero)), 60)
                            ' Multiplying by the sign makes the reversal post negated amounts on
                            ' the same sides. For example, 120.50 becomes -120.50. The bank total
                            ' adds up these signed amounts.
                            .AsdImport = Math.Round(xGwCCEfecte.CarImport * xSigne, 2)
                            .AsdIdDivisa = ""
                            .AsdImportDivisa = 0
                            .AsdTipus = "C"
                            .clsAssentCap = xCapçalera
                            '************************************************************************************************************************
                            xImportBanc += .AsdImport

                            ' On a failed insert the user decides. Yes cancels and leaves the
                            ' loop. No skips this item, which stays unmarked, and carries on.
                            If Not .CrearNouAssentDet(Nothing) Then 'Insertem un assentament nou amb els camps informats al SQL server(càrrec o abonament)
                                If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For 'Sortim del bucle al cancel.lar-lo
                            Else
                                '********************************************************************************************************
                                'Acumulem aquest assentament amb els d'aquest venciment (pot ser que hagi n'hi hagi més d'un per a un venciment i factura)
                                '********************************************************************************************************
                                If Not xDetall.AcumularAssentament(1) Then
                                    If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For 'Sortim del bucle de rebuts triats
                                Else
                                    ' A fully posted line marks the item: situation "C" when
                                    ' posting or empty when reversing, payment form "GI",
                                    ' situation date equal to the remittance date. The item is
                                    ' saved at once.
                                    xGwCCEfecte.CarSituació = IIf(xSigne = -1, "", "C")
                                    xGwCCEfecte.CarFormaPaga = "GI"
                                    xGwCCEfecte.CarDataSituació = mClsRemesa.RemCapData
                                    xGwCCEfecte.Desar(LaActual)
                                End If
                            End If
                            '********************************************************************************************************
                        End With
                    End If
                Next
                '********************************************************************************************
                'Creem el detall del compte de banc
                '********************************************************************************************
                If Not mCancelar Then
                    ' The bank line debits the bank ledger account with the sum of this date's
                    ' item lines, using the cost centre chosen earlier, so the entry balances.
                    With xDetall
                        .Buidar()
                        xLíniaDetall += 1
                        .AsdIdCap = xCapçalera.AscIdCap
                        .AsdLínia = xLíniaDetall
                        .AsdCompte = mClsRemesa.RemCapCaixa
                        .AsdCentreCost = xCentreCost
                        .AsdControl = ""
                        .AsdDH = "D"
                        ' Unlike the item lines, this description is not cut to 35 characters
                        ' here.
                        .AsdDescripció = IIf(xSigne = -1, "CANCEL.", "") & mClsRemesa.RemCapDescripció
                        .AsdImport = xImportBanc
                        .AsdIdDivisa = ""
                        .AsdImportDivisa = 0
                        .AsdTipus = ""
                        .clsAssentCap = xCapçalera
                        '************************************************************************************************************************

                        If Not .CrearNouAssentDet(Nothing) Then 'Insertem un assentament nou amb els camps informats al SQL server(càrrec o abonament)
                            ' A failure on the bank line also lets the user cancel, which triggers
                            ' the rollback of this date below.
                            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        Else
                            '********************************************************************************************************
                            'Acumulem aquest assentament amb d'altres venciments del mateix dia amb la mateixa caixa
                            '********************************************************************************************************
                            If Not .AcumularAssentament(1) Then
                                If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                            End If
                        End If
                    End With
                End If
                '********************************************************************************************************
                If Not mCancelar Then
                    ' Posting stores this entry's header id, which locks the form on reload.
                    ' Reversal stores 0, which unlocks it. With several due dates, the header id
                    ' stored is the last one.
                    mClsRemesa.RemCapAscIdCap = IIf(xSigne = -1, 0, xCapçalera.AscIdCap)
                    mClsRemesa.Desar(LaActual)
                    Me.Cursor = Cursors.Default
                    '*******************************************
                Else
                    'Desfem l'assentament a mig fer d'aquest venciment i la situació dels efectes que ja hi constaven
                    frmCCCobrament.zDesferAssentament(xCapçalera, xLíniaDetall)
                    ' Rollback: items of this due date whose situation was already changed in this
                    ' run are set back to their previous value. When posting, "C" returns to
                    ' empty. When reversing, empty returns to "C".
                    For Each xGwCCEfecte In mClsRemesa.ColEfectes
                        If xGwCCEfecte.CarVenciment = xData And xGwCCEfecte.CarSituació = IIf(xSigne = -1, "", "C") Then xGwCCEfecte.CarSituació = IIf(xSigne = -1, "C", "") : xGwCCEfecte.Desar(LaActual)
                    Next
                    Me.Cursor = Cursors.Default
                    MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                    ' Only the partial entry of the current due date is undone. Dates completed
                    ' earlier in this run stay posted, and later dates are skipped.
                    Exit For                                                                                'Un cop cancel·lat no fem els venciments següents
                End If
            Next
            '************************************************************************************

            If Not mCancelar Then
                MsgBox(Trad(201, "Procés finalitzat"))
            End If

            lblProcésEnCurs.Text = ""                                                                       'Esborrem la línia de connexió a la BBDD
            lblProcésEnCurs.Visible = False
            ' The reload shows the new item situations and, through RemCapAscIdCap, the new
            ' locking state.
            zCarregarRemesa()
            '************************************************************************************************************************************

        Catch ex As Exception 'fi del try i control d'errors
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            lblProcésEnCurs.Visible = False
        End Try
    End Function

    '********************************************************************************
    'Desar la remesa
    '********************************************************************************
    Private Function zDesarRemesa() As Boolean
        ' Stays False when an exception occurs, so callers treat an error like a failed save.
        Dim xResultat As Boolean = False

        Try
            '********************************************
            'Actualitzem els valors de la classe amb els que ens ofereix la finestra
            zActualitzarClsRemesa()
            ' The result is whatever mClsRemesa.Desar reports. Callers use it to decide whether to
            ' close, print or post.
            xResultat = mClsRemesa.Desar(LaActual)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xResultat
    End Function

    '********************************************************************************
    'Carreguem per rutina per no repetir codi al modificar un efecte
    '********************************************************************************
    Private Sub zModificarEfecte(ByVal xCarId As Long)
        '************************************************************************************************************************************
        Dim xFrmCCEfecte As New frmCCEfecte
        ' The item editor receives the ledger and the CarId and runs modally. The grid is reloaded
        ' and repositioned on that item afterwards, whether or not anything was changed.
        With xFrmCCEfecte
            .mClsComptabilitat = LaActual
            .mCarId = xCarId
            .ShowDialog()
            .Dispose()
        End With
        zCarregarEfectesRemesa(xCarId)
    End Sub

    '****************************************************************************************************************************
    'Actualitza la informació del formulari en base al banc triat
    '****************************************************************************************************************************
    Private Sub zMostrarDadesBanc()
        '****************************************************************************************************************************
        'Definició de les variables locals
        '****************************************************************************************************************************
        Dim xClsBanc As New clsGwBanc
        ' Used only to look up the description of the bank's ledger account.
        Dim xClsCompte As New clsGwCompte
        '****************************************************************************************************************************

        '********************************************************************************************************************************
        'Omplim els camps amb les dades de l'objecte clsBanc triat
        '********************************************************************************************************************************
        xClsBanc.Carregar(LaActual, txtRemCapBanc.Text)
        With xClsBanc
            ' The text box may hold something other than the bank code, such as the bank's account
            ' number. When the lookup finds a bank, the box is replaced with its code. Otherwise
            ' the text stays as typed.
            If .BanCodi <> "" Then txtRemCapBanc.Text = .BanCodi                                 'Actualitzem el codi de banc ja que txtRemCapBanc.Text podria ser el número de compte del banc
            lblBanNom.Text = .BanNom
            lblxIBAN444210.Text = .xIBAN_4_4_4_2_10
            ' lblRemCapCaixa receives the bank's ledger account. zActualitzarClsRemesa stores it
            ' as RemCapCaixa, and posting uses it as the bank line's account.
            lblRemCapCaixa.Text = .BanCompte
            xClsCompte.Carregar(LaActual, .BanCompte, Nothing)
            lblComDescripció.Text = xClsCompte.ComDescripció
        End With
        '********************************************************************************************************************************
    End Sub
    '****************************************************************************************************************************
    'Processem els impagats
    '****************************************************************************************************************************
    Private Sub zProcessarImpagats()
        '************************************************************************************************************************************
        'DEFINICIÓ VARIABLES LOCALS
        '************************************************************************************************************************************
        Dim xImportBanc As Double = 0
        Dim xDetallLínia As Integer = 0
        Dim xFacNíNEfecte As Long
        ' Progress marker, from "(A)" to "(E)", added to the error message so that a failure can
        ' be traced to the step that was running.
        Dim xPunter As String = "()"
        ' The bank line's control text: the remittance id padded or cut to 15 characters.
        Dim xDocumentCarrec As String
        Dim xMissatge As String = ""
        '************************************************************************************************************************************
        Dim xClsAssentCap As New clsGwAssentCap
        Dim xClsAssentDet As New clsGwAssentDet
        Dim xClsEfecte As New clsGwCCEfecte
        Dim xClsEfecteNou As New clsGwCCEfecte
        '************************************************************************************************************************************
        Try
            ' Cancellation starts off for each run, since the flag is shared with zComptabilitzar.
            mCancelar = False                                                                               'Cada procés comença sense cancel·lar
            '********************************************************************************************************
            xPunter = "(A)"
            '********************************************************************************************************

            '********************************************************************************************************
            'Creem la capçalera de l'assentament amb les seves caracerístiques generals
            '********************************************************************************************************
            With xClsAssentCap
                ' One entry header is created for all the returned items, dated with the date
                ' chosen in the dialog (pbTriatDate) and placed in the active journal.
                .Buidar()
                .ClsComptabilitat = LaActual
                .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)           'Si ja en tenim un de vàlid no el tornem a calcular
                .AscData = pbTriatDate
                .AscDiari = LaActual.DiariActiuId
                If Not .CrearNouAssentCap Then                                    'Insertem un assentament nou amb els camps informats al SQL server
                    MsgBox(Trad(3.002, "Procés cancelat."), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End With

            ' Each selected row is processed in turn. It gets a replacement item, its original is
            ' marked as returned, and a client line is added to the shared entry.
            For Each xFila As DataGridViewRow In dgv1.SelectedRows
                '*****************************************************************************************
                'Continuem carregant els valors que cal importar segons cada escollit\
                'i anem acumulant per després crear una sola entrada al banc
                '*****************************************************************************************
                xClsEfecte.Carregar(LaActual, xFila.Cells("CarId").Value)
                ' The original item's amount adds to the bank total, and the line counter gives
                ' this item's line number in the entry.
                With xClsEfecte
                    xImportBanc += .CarImport
                    xDetallLínia = xDetallLínia + 1
                    xPunter = "(B)"

                    '********************************************************************************************************
                    'Calculem el número del nou efecte\
                    '********************************************************************************************************
                    xFacNíNEfecte = .CarFacturaEfecte + 50

                    '********************************************************************************************************
                    'Creem un nou registre amb el rebut impagat\
                    '********************************************************************************************************
                    With xClsEfecteNou
                        .Buidar()
                        .ClsFactura = xClsEfecte.ClsFactura
                        .CarFactura = xClsEfecte.CarFactura
                        .CarFacturaEfecte = xFacNíNEfecte
                        .CarImport = xClsEfecte.CarImport
                        .CarImportDivisa = xClsEfecte.CarImportDivisa
                        .CarVenciment = xClsEfecte.CarVenciment
                        .CarFormaPaga = xClsEfecte.CarFormaPaga
                        .CarSituació = ""
                        .CarDataSituació = pbTriatDate
                        ' Observations get "original->new" appended, for example "Renov.Imp.1->51"
                        ' after the Catalan text, and are cut to 60 characters.
                        .CarObservacions = Strings.Left(Trim(xClsEfecte.CarObservacions) & Trad("Renov.Imp.{ES}Renov.Inp.") & xClsEfecte.CarFacturaEfecte & "->" & xFacNíNEfecte, 60)
                        .CarImpagat = False
                        .CarCCBanc = xClsEfecte.CarCCBanc
                        ' If the replacement cannot be created, Yes cancels the whole loop. No
                        ' carries on, and the original is still marked as returned.
                        If Not .CrearNouEfecte Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                        End If
                        ' Collects "invoice number / new line" for the final summary of
                        ' replacement items.
                        xMissatge = xMissatge & xClsEfecte.ClsFactura.FacNúmero & " / " & xFacNíNEfecte & fCR(1)

                    End With
                    '********************************************************************************************************

                    '********************************************************************************************************
                    'Modifiquem el registre original amb el rebut impagat traspassat
                    '********************************************************************************************************
                    xPunter = "(C)"
                    ' The original item becomes situation "Z", flagged as unpaid and dated with
                    ' the chosen date. Its observations get the same "old->new" note.
                    .CarSituació = "Z"
                    .CarDataSituació = pbTriatDate
                    .CarObservacions = Strings.Left(Trim(.CarObservacions) & Trad("Renov.Imp.{ES}Renov.Inp.") & .CarFacturaEfecte & "->" & xFacNíNEfecte, 60)
                    .CarImpagat = True
                    If Not .Desar(LaActual) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                    End If
                End With

                '************************************************************************************************************************
                'Efectuem l'assentament del rebut impagat\
                '************************************************************************************************************************
                xPunter = "(D)"
                ' The client line goes on the credit side ("H") with the negated item amount. Its
                ' control text is "series/number", cut to 18 characters.
                With xClsAssentDet
                    .Buidar()
                    .clsAssentCap = xClsAssentCap
                    .AsdIdCap = xClsAssentCap.AscIdCap
                    .AsdLínia = xDetallLínia
                    .AsdCompte = xClsEfecteNou.ClsFactura.FacClient
                    .AsdCentreCost = ""
                    .AsdDH = "H"
                    .AsdDescripció = Strings.Left(pbTriatDescripció & " ", 35)
                    .AsdControl = Strings.Left(Trim(xClsEfecte.ClsFactura.FacSerie) & "/" & Trim(xClsEfecte.ClsFactura.FacNúmero), 18)
                    ' For example, items of 100 and 50 give client lines of -100 and -50. The bank
                    ' line then carries +150 on the same side, so the lines sum to zero.
                    .AsdImport = -xClsEfecteNou.CarImport
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0
                    .AsdTipus = "C"
                    '********************************************************************************************************
                    If Not .CrearNouAssentDet(Nothing) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                    Else
                        '*****************************************************************************************
                        'Acumulem aquest assentament amb d'altres assentaments de la remesa
                        '*****************************************************************************************
                        If Not .AcumularAssentament(1) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True : Exit For
                        End If
                    End If
                End With
            Next

            '************************************************************************************************************************
            'Efectuem l'assentament de càrrec del banc
            '************************************************************************************************************************
            xPunter = "(E)"
            ' After a cancellation the bank line is skipped. The header and any client lines
            ' already created remain.
            If Not mCancelar Then                                                                           'No efectuem el càrrec bancari si s'ha cancel·lat al fer el pas del rebut a situació Z
                xDocumentCarrec = Strings.Left(Trim(txtRemCapId.Text) & Space(15), 15)

                With xClsAssentDet
                    .Buidar()
                    .clsAssentCap = xClsAssentCap
                    .AsdIdCap = xClsAssentCap.AscIdCap
                    ' The bank line is numbered right after the last client line.
                    .AsdLínia = xDetallLínia + 1
                    .AsdCompte = lblRemCapCaixa.Text
                    .AsdCentreCost = ""
                    .AsdDH = "H"
                    .AsdDescripció = Strings.Left(pbTriatDescripció & " ", 35)
                    ' The remittance id, padded to 15 characters, identifies the bank line.
                    .AsdControl = xDocumentCarrec
                    .AsdImport = xImportBanc
                    .AsdIdDivisa = ""
                    .AsdImportDivisa = 0
                    .AsdTipus = "C"

                    '********************************************************************************************************
                    'Creem un nou registre amb el càrrec del document del banc
                    '********************************************************************************************************
                    If Not .CrearNouAssentDet(Nothing) Then
                        If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                    Else
                        '*****************************************************************************************
                        'Acumulem aquest assentament amb d'altres assentaments de la remesa
                        '*****************************************************************************************
                        If Not .AcumularAssentament(1) Then
                            If MsgBox(Trad(3.001, pbVoleuCancelar), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mCancelar = True
                        End If
                    End If
                End With

            End If

            '*******************************************************************************************
            xMissatge = Trad("Han quedat creats els nous efectes: {ES}Han sido creados los nuevos efectos: ") & fCR(2) & xMissatge
            ' The list of replacement items is shown even after a cancellation, covering only the
            ' items created before it.
            MsgBox(xMissatge)

        Catch ex As Exception 'fi del try i control d'errors
            ' The message includes the last progress marker reached, so the step that failed can
            ' be identified.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ".  punt: " & xPunter & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

End Class
