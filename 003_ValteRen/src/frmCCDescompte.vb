''' <summary>
''' Fitxa d'una remesa de descompte (ccDescCap) i dels seus efectes (ccDescDet), a través de
''' clsGwCCDescompte, com frmCCRemesa amb les remeses de cobrament.
''' </summary>
Public Class frmCCDescompte

    ''' <summary>
    ''' The id to open; the caller sets it before showing the form.
    ''' </summary>
    Public mDescCapId As Long
    Private mClsDescompte As New clsGwCCDescompte

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Stores the window's position and size so Me_Load can restore them.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The restored position is limited to 75% of the screen extents, so the window stays
            ' reachable.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each oControl In Me.Controls
                ' Controls with a Tag get translated text. Only direct children of the form are
                ' visited, not controls inside containers.
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
            Next
            ' The grid's columns are built in code. The names are used to read cells, and the
            ' order must match the values added in zCarregarEfectes.
            dgv1.ColumnCount = 9
            Dim xNoms() As String = {"FacSerie", "FacNúmero", "CarFacturaEfecte", "CarVenciment", "CarImport", "CarSituació", "FacClient", "ComDescripció", "CarId"}
            Dim xTítols() As String = {"Sèrie", "Fact.Nº", "lín", Trad(80, "Venciment", True), Trad(11, "Import", True), "Sit", Trad("Client{ES}Cliente", "", False), "", "CarId"}
            For i As Integer = 0 To 8
                dgv1.Columns(i).Name = xNoms(i)
                dgv1.Columns(i).HeaderText = xTítols(i)
            Next
            dgv1.Columns("CarImport").DefaultCellStyle.Format = "#,0.00"
            dgv1.Columns("CarImport").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("ComDescripció").Width = 250
            ' CarId is hidden but is the row key for deleting and for the duplicate check.
            dgv1.Columns("CarId").Visible = False
            zCarregarRemesa()
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#Region "Botons"

    Private Sub btnNouEfecte_Click(sender As Object, e As EventArgs) Handles btnNouEfecte.Click
        Dim xFrm As New frmCCCarteraTria
        Try
            ' pbTriats is shared, so it is cleared before the selector to avoid adding items
            ' picked elsewhere.
            pbTriats.Clear()
            With xFrm
                .MenuStrip1.Visible = False
                .ToolStrip1.Visible = False
                .btnSortir.Visible = False
                .btnAcceptar.Visible = True
                .btnCancelar.Visible = True
                ' Restricts the selector to a single exercise.
                .mUnSolExercici = True
                .ShowDialog()
            End With
            xFrm.Dispose()
            Dim xCol As New Collection
            ' Copied into a Collection because zAfegirEfectes and AfegirEfectes take that type.
            For Each xCarId As Object In pbTriats
                xCol.Add(xCarId)
            Next
            zAfegirEfectes(xCol)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnEliminarEfecte_Click(sender As Object, e As EventArgs) Handles btnEliminarEfecte.Click
        Try
            If IsNothing(dgv1.CurrentRow) Then Exit Sub
            ' The grid is refreshed and the remittance saved only if the removal succeeded. Saving
            ' updates DescCapImport to the new sum.
            If mClsDescompte.EliminarEfecte(LaActual, dgv1.CurrentRow.Cells("CarId").Value) Then
                zCarregarEfectes()
                zDesarRemesa()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnComptabilitzar_Click(sender As Object, e As EventArgs) Handles btnComptabilitzar.Click
        ' Saves first so the posting uses the stored header values.
        If zDesarRemesa() Then zComptabilitzar()
    End Sub

    Private Sub btnDesar_i_Sortir_Click(sender As Object, e As EventArgs) Handles btnDesar_i_Sortir.Click
        If zDesarRemesa() Then Me.Close()
    End Sub

    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Me.Close()
    End Sub

    Private Sub txtDescCapBanc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescCapBanc.KeyDown
        If e.KeyValue = Keys.F1 Then
            Dim xCodi As String = TriaBanc(txtDescCapBanc.Text)
            ' F1 opens the bank selector. The account fields are refilled only when a code is
            ' picked.
            If xCodi <> "" Then txtDescCapBanc.Text = xCodi : zMostrarDadesBanc()
        End If
    End Sub

    Private Sub txtDescCapBanc_Validated(sender As Object, e As EventArgs) Handles txtDescCapBanc.Validated
        ' The bank's accounts reload only when the code differs from the one last loaded or saved.
        ' Leaving the field unchanged keeps any accounts edited by hand.
        If txtDescCapBanc.Text <> mClsDescompte.DescCapBanc Then zMostrarDadesBanc()
    End Sub

    Private Sub txtCompte_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescCapCaixa.KeyDown, txtDescCapDescompte.KeyDown
        If e.KeyValue = Keys.F1 Then
            ' sender is used late-bound, so one handler serves both account fields.
            Dim xCodi As String = TriaCompte(sender.Text)
            If xCodi <> "" Then sender.Text = xCodi : zMostrarComptes()
        End If
    End Sub

    Private Sub txtCompte_Validated(sender As Object, e As EventArgs) Handles txtDescCapCaixa.Validated, txtDescCapDescompte.Validated
        zMostrarComptes()
    End Sub

#End Region

#Region "Procediments Locals"

    Private Sub zCarregarRemesa()
        ' A new instance discards any state from the previous remittance before loading.
        mClsDescompte = New clsGwCCDescompte
        mClsDescompte.Carregar(LaActual, mDescCapId)
        With mClsDescompte
            txtDescCapId.Text = .DescCapId
            ' An empty stored date shows today.
            dtpDescCapData.Value = IIf(.DescCapData = pbDataBuida, Today, .DescCapData)
            txtDescCapBanc.Text = .DescCapBanc
            lblBanNom.Text = .ClsBanc.BanNom
            txtDescCapCaixa.Text = .DescCapCaixa
            txtDescCapDescompte.Text = .DescCapDescompte
            txtDescCapDescripció.Text = .DescCapDescripció
            ' Una remesa comptabilitzada ja no canvia d'efectes.
            btnNouEfecte.Enabled = (.DescCapAscIdCap = 0)
            btnEliminarEfecte.Enabled = (.DescCapAscIdCap = 0)
            btnComptabilitzar.Enabled = (.DescCapAscIdCap = 0)
        End With
        zMostrarComptes()
        zCarregarEfectes()
    End Sub

    Private Sub zCarregarEfectes()
        dgv1.Rows.Clear()
        ' The collection is reloaded from storage, so the grid, total and count reflect the
        ' effects as saved.
        mClsDescompte.CarregarEfectesColecció()
        For Each xEfecte As clsGwCCEfecte In mClsDescompte.ColEfectes
            With xEfecte
                dgv1.Rows.Add(.ClsFactura.FacSerie, .ClsFactura.FacNúmero, .CarFacturaEfecte, .CarVenciment, .CarImport,
                              .CarSituació, .ClsFactura.FacClient, .ClsFactura.ClsClient.ComDescripció, .CarId)
            End With
        Next
        txtDescCapImport.Text = Format(mClsDescompte.xEfectesSuma, "#,0.00")
        lblQuants.Text = mClsDescompte.xEfectesQuants
    End Sub

    ''' <summary>
    ''' Afegeix a la remesa els efectes triats que no hi són ja ni són a cap altra remesa de descompte.
    ''' </summary>
    Private Sub zAfegirEfectes(ByVal xTriats As Collection)
        Dim xCol As New Collection
        Dim xAltra As New clsGwCCDescompte
        For Each xCarId As Object In xTriats
            Dim xNou As Boolean = True
            For Each xRow As DataGridViewRow In dgv1.Rows
                ' Effects already in this remittance are skipped without a message.
                If xRow.Cells("CarId").Value = xCarId Then xNou = False : Exit For
            Next
            If xNou Then
                ' A non-zero DescCapId after the search means the effect already belongs to
                ' another discount remittance. It is reported and not added.
                xAltra.CercarPerEfecte(LaActual, xCarId)
                If xAltra.DescCapId <> 0 Then
                    MsgBox(Trad("L'efecte ja és a la remesa de descompte {ES}El efecto ya está en la remesa de descuento ", "", False) & xAltra.DescCapId & fCR(1) & "CarId : " & xCarId, MsgBoxStyle.Exclamation)
                Else
                    xCol.Add(xCarId)
                End If
            End If
        Next
        ' Adds, refreshes and saves only if at least one effect passed both checks.
        If xCol.Count > 0 Then
            mClsDescompte.AfegirEfectes(LaActual, xCol)
            zCarregarEfectes()
            zDesarRemesa()
        End If
    End Sub

    Private Function zDesarRemesa() As Boolean
        Dim xResultat As Boolean = False
        Try
            With mClsDescompte
                .DescCapData = dtpDescCapData.Value.Date
                .DescCapBanc = Trim(txtDescCapBanc.Text)
                .DescCapCaixa = Trim(txtDescCapCaixa.Text)
                .DescCapDescompte = Trim(txtDescCapDescompte.Text)
                .DescCapDescripció = txtDescCapDescripció.Text
                ' The stored amount always comes from the sum of the effects, not from the amount
                ' field.
                .DescCapImport = .xEfectesSuma
                xResultat = .Desar(LaActual)
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xResultat
    End Function

    ''' <summary>
    ''' Un sol assentament a la data de la remesa: cada efecte passa del compte del client al de
    ''' efectes descomptats de la factura (FacDescompte), i el banc rep l'import amb el deute pel
    ''' descompte (DescCapDescompte), que frmCCBaixaCobramentDescomptats salda al venciment.
    ''' Els efectes queden en situació "D".
    ''' </summary>
    Private Function zComptabilitzar() As Boolean
        Dim xMissatge As String = ""
        Dim xCompte As New clsGwCompte
        Try
            With mClsDescompte
                ' The checks run in order: exercise, lock date, then empty remittance. Only the
                ' first failure is kept in the message.
                If Not LaActual.ÉsExercici(.DescCapData) Then
                    xMissatge = "(" & .DescCapData & ")" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.")
                ElseIf LaActual.DataBloqueig <> pbDataBuida AndAlso .DescCapData <= LaActual.DataBloqueig Then
                    xMissatge = Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:") & "  " & LaActual.DataBloqueig
                ElseIf .ColEfectes.Count = 0 Then
                    xMissatge = Trad("Has de seleccionar algun efecte{ES}Tienes que seleccionar algún efecto", "", False)
                End If
                ' Every account the entry will use: bank, discount, and each effect's client and
                ' discounted-effects account.
                Dim xComptes As New List(Of String) From {.DescCapCaixa, .DescCapDescompte}
                For Each xEfecte As clsGwCCEfecte In .ColEfectes
                    xComptes.Add(xEfecte.ClsFactura.FacClient)
                    xComptes.Add(xEfecte.ClsFactura.FacDescompte)
                Next
                For Each xCodi As String In xComptes
                    ' Stops checking accounts once any message is set, including one from the
                    ' checks above.
                    If xMissatge <> "" Then Exit For
                    xCompte.Carregar(LaActual, xCodi, Nothing)
                    If Not xCompte.ComÉsOperatiu Then xMissatge = Trad("El compte no és operatiu: {ES}La cuenta no es operativa: ", "", False) & xCodi
                Next
                If xMissatge <> "" Then
                    MsgBox(xMissatge & fCR(1) & Trad(3.002, "Procés cancel·lat."), MsgBoxStyle.Exclamation)
                    Return False
                End If
                If Not EscollirDiariActiu(LaActual) Then Return False

                Dim xCap As New clsGwAssentCap
                xCap.Buidar()
                xCap.ClsComptabilitat = LaActual
                ' Gets the next entry number of the active journal.
                xCap.BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
                xCap.AscData = .DescCapData
                xCap.AscDiari = LaActual.DiariActiuId
                xCap.AscDescripció = Strings.Left(.DescCapDescripció, 35)
                If Not xCap.CrearNouAssentCap() Then
                    MsgBox(Trad(3.002, "Procés cancel·lat."), MsgBoxStyle.Exclamation)
                    Return False
                End If
                Dim xLínia As Integer = 0
                ' Each call increments the shared line counter, so lines are numbered 1, 2, 3 and
                ' so on. A call succeeds only if the line is both created and accumulated.
                Dim xApunt = Function(xCodi As String, xDH As String, xImport As Double, xControl As String, xTipus As String) As Boolean
                                 Dim xDet As New clsGwAssentDet
                                 xLínia += 1
                                 xDet.Buidar()
                                 xDet.clsAssentCap = xCap
                                 xDet.AsdIdCap = xCap.AscIdCap
                                 xDet.AsdLínia = xLínia
                                 xDet.AsdCompte = xCodi
                                 xDet.AsdCentreCost = ""
                                 xDet.AsdDH = xDH
                                 xDet.AsdDescripció = Strings.Left(Trim(.DescCapDescripció) & " " & Trim(.DescCapBanc), 35)
                                 xDet.AsdControl = Strings.Left(xControl, 60)
                                 xDet.AsdImport = Math.Round(xImport, 2)
                                 xDet.AsdIdDivisa = ""
                                 xDet.AsdImportDivisa = 0
                                 xDet.AsdTipus = xTipus
                                 Return xDet.CrearNouAssentDet(Nothing) AndAlso xDet.AcumularAssentament(1)
                             End Function
                For Each xEfecte As clsGwCCEfecte In .ColEfectes
                    Dim xControl As String = LTrim(Trim(xEfecte.ClsFactura.FacSerie) & "/" & Trim(xEfecte.ClsFactura.FacNúmero))
                    If Not (xApunt(xEfecte.ClsFactura.FacDescompte, "D", xEfecte.CarImport, xControl, "C") AndAlso
                            xApunt(xEfecte.ClsFactura.FacClient, "H", xEfecte.CarImport, xControl, "C")) Then Exit Try
                    ' The effect is marked "D" only after both of its lines succeed. A failure
                    ' leaves the loop through Exit Try and shows the cancel message.
                    xEfecte.CarSituació = "D"
                    xEfecte.CarDataSituació = .DescCapData
                    xEfecte.Desar(LaActual)
                Next
                If Not (xApunt(.DescCapCaixa, "D", .xEfectesSuma, "", "") AndAlso xApunt(.DescCapDescompte, "H", .xEfectesSuma, "", "")) Then Exit Try
                ' Storing the entry header id marks the remittance as posted. The reload below
                ' then disables editing.
                .DescCapAscIdCap = xCap.AscIdCap
                .Desar(LaActual)
            End With
            MsgBox(Trad(201, "Procés finalitzat"))
            zCarregarRemesa()
            Return True
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' Reached after Exit Try or an exception.
        MsgBox(Trad(3.002, "Procés cancel·lat."), MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' El banc porta els seus comptes de banc i de descompte (BanCompte, BanDescompte).
    ''' </summary>
    Private Sub zMostrarDadesBanc()
        Dim xClsBanc As New clsGwBanc
        xClsBanc.Carregar(LaActual, txtDescCapBanc.Text)
        With xClsBanc
            ' The accounts are filled only when the bank is found. An unknown code keeps the
            ' fields as typed, and the name label below is still updated.
            If .BanCodi <> "" Then
                txtDescCapBanc.Text = .BanCodi
                txtDescCapCaixa.Text = .BanCompte
                txtDescCapDescompte.Text = .BanDescompte
            End If
            lblBanNom.Text = .BanNom
        End With
        zMostrarComptes()
    End Sub

    Private Sub zMostrarComptes()
        Dim xClsCompte As New clsGwCompte
        ' One account object is reused to look up both descriptions.
        xClsCompte.Carregar(LaActual, Trim(txtDescCapCaixa.Text), Nothing)
        lblCaixaNom.Text = xClsCompte.ComDescripció
        xClsCompte.Carregar(LaActual, Trim(txtDescCapDescompte.Text), Nothing)
        lblDescompteNom.Text = xClsCompte.ComDescripció
    End Sub

#End Region

End Class
