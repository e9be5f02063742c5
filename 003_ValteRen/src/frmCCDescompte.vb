''' <summary>
''' Fitxa d'una remesa de descompte (ccDescCap) i dels seus efectes (ccDescDet), a través de
''' clsGwCCDescompte, com frmCCRemesa amb les remeses de cobrament.
''' </summary>
Public Class frmCCDescompte

    Public mDescCapId As Long
    Private mClsDescompte As New clsGwCCDescompte

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)
            Me.Text = Trad(Me.Tag, Me.Text, True)
            For Each oControl In Me.Controls
                If oControl.tag <> "" Then oControl.text = Trad(oControl.tag, oControl.text, False)
            Next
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
            pbTriats.Clear()
            With xFrm
                .MenuStrip1.Visible = False
                .ToolStrip1.Visible = False
                .btnSortir.Visible = False
                .btnAcceptar.Visible = True
                .btnCancelar.Visible = True
                .mUnSolExercici = True
                .ShowDialog()
            End With
            xFrm.Dispose()
            Dim xCol As New Collection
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
            If mClsDescompte.EliminarEfecte(LaActual, dgv1.CurrentRow.Cells("CarId").Value) Then
                zCarregarEfectes()
                zDesarRemesa()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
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
            If xCodi <> "" Then txtDescCapBanc.Text = xCodi : zMostrarDadesBanc()
        End If
    End Sub

    Private Sub txtDescCapBanc_Validated(sender As Object, e As EventArgs) Handles txtDescCapBanc.Validated
        If txtDescCapBanc.Text <> mClsDescompte.DescCapBanc Then zMostrarDadesBanc()
    End Sub

    Private Sub txtCompte_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDescCapCaixa.KeyDown, txtDescCapDescompte.KeyDown
        If e.KeyValue = Keys.F1 Then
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
        mClsDescompte = New clsGwCCDescompte
        mClsDescompte.Carregar(LaActual, mDescCapId)
        With mClsDescompte
            txtDescCapId.Text = .DescCapId
            dtpDescCapData.Value = IIf(.DescCapData = pbDataBuida, Today, .DescCapData)
            txtDescCapBanc.Text = .DescCapBanc
            lblBanNom.Text = .ClsBanc.BanNom
            txtDescCapCaixa.Text = .DescCapCaixa
            txtDescCapDescompte.Text = .DescCapDescompte
            txtDescCapDescripció.Text = .DescCapDescripció
            ' Una remesa comptabilitzada ja no canvia d'efectes.
            btnNouEfecte.Enabled = (.DescCapAscIdCap = 0)
            btnEliminarEfecte.Enabled = (.DescCapAscIdCap = 0)
        End With
        zMostrarComptes()
        zCarregarEfectes()
    End Sub

    Private Sub zCarregarEfectes()
        dgv1.Rows.Clear()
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
                If xRow.Cells("CarId").Value = xCarId Then xNou = False : Exit For
            Next
            If xNou Then
                xAltra.CercarPerEfecte(LaActual, xCarId)
                If xAltra.DescCapId <> 0 Then
                    MsgBox(Trad("L'efecte ja és a la remesa de descompte {ES}El efecto ya está en la remesa de descuento ", "", False) & xAltra.DescCapId & fCR(1) & "CarId : " & xCarId, MsgBoxStyle.Exclamation)
                Else
                    xCol.Add(xCarId)
                End If
            End If
        Next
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
                .DescCapImport = .xEfectesSuma
                xResultat = .Desar(LaActual)
            End With
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return xResultat
    End Function

    ''' <summary>
    ''' El banc porta els seus comptes de banc i de descompte (BanCompte, BanDescompte).
    ''' </summary>
    Private Sub zMostrarDadesBanc()
        Dim xClsBanc As New clsGwBanc
        xClsBanc.Carregar(LaActual, txtDescCapBanc.Text)
        With xClsBanc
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
        xClsCompte.Carregar(LaActual, Trim(txtDescCapCaixa.Text), Nothing)
        lblCaixaNom.Text = xClsCompte.ComDescripció
        xClsCompte.Carregar(LaActual, Trim(txtDescCapDescompte.Text), Nothing)
        lblDescompteNom.Text = xClsCompte.ComDescripció
    End Sub

#End Region

End Class
