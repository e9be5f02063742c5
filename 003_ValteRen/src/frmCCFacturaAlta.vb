''' <summary>
''' Windows form for entering a new customer invoice and creating it together with one receivable
''' item. The client and the currency can be picked from lookup dialogs, by button or F1, or typed
''' in; the client's name is refreshed when its box loses focus, and the amounts and the number are
''' reformatted the same way. Accepting rebuilds mClsFactura from the controls and checks the client
''' and the number. It then checks that the series and number pair is free, asks for confirmation if
''' the series is new, and creates the invoice and then its item. The new item's id is passed to
''' frmCCCarteraTria before the form closes. Enter acts as Tab and Escape closes the form.
''' </summary>
Public Class frmCCFacturaAlta
    Private mPrimeraActivació As Boolean
    'Creació dels objectes globals utilitzats en aquest formulari.
    Private mClsFactura As New clsGwCCFactura
    Private Sub frmCCFacturaAlta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into Tab so the user moves to the next field, and marking the key
        ' handled stops the Enter from reaching the control.
        If e.KeyChar = vbCr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

        If e.KeyChar = Microsoft.VisualBasic.ChrW(27) Then
            'ESCAPE
            Me.Close()
        End If
    End Sub

    Private Sub frmCCFacturaAlta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        Try
            'Multi-idioma
            Text = Trad(Tag, Text, True)

            ' Translation covers controls with a non-empty Tag on the form and one level inside
            ' containers whose name starts with "grp" in any case; controls nested deeper are not
            ' translated.
            For Each c In Controls
                If c.tag <> "" Then c.text = Trad(c.tag, c.text, False)
                If LCase(Strings.Left(c.name, 3)) = "grp" Then
                    For Each cc In c.Controls
                        If cc.tag <> "" Then cc.text = Trad(cc.tag, cc.text, False)
                    Next
                End If
            Next

            ' Binds the invoice to the current accounting before any client lookup, because
            ' Carregar is given ClsComptabilitat.
            mClsFactura.ClsComptabilitat = LaActual
            mClsFactura.ClsClient.Buidar()
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnTriaClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaClient.Click
        Dim sCodi As String
        ' With an empty box the lookup starts from "430", otherwise from what the user typed.
        sCodi = TriaCompte(IIf(txtFacClient.Text = "", "430", txtFacClient.Text))

        ' An empty result or the same code leaves the client untouched, so the name is only
        ' reloaded on a real change.
        If sCodi <> txtFacClient.Text And sCodi <> "" Then
            txtFacClient.Text = sCodi
            mClsFactura.FacClient = sCodi
            mClsFactura.ClsClient.Carregar(mClsFactura.ClsComptabilitat, sCodi, Nothing)
            lblClientNom.Text = mClsFactura.ClsClient.ComDescripció
        End If
    End Sub

    Private Sub txtFacClient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacClient.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 reuses the button handler, so both paths behave the same.
            btnTriaClient_Click(sender, e)
        End If
    End Sub

    Private Sub txtFacClient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacClient.LostFocus
        txtFacClient.Text = Trim(txtFacClient.Text)
        ' Comparing with FacClient avoids a reload when nothing changed, for example right after a
        ' lookup has already stored the same code.
        If txtFacClient.Text <> mClsFactura.FacClient Then
            mClsFactura.FacClient = txtFacClient.Text
            mClsFactura.ClsClient.Carregar(mClsFactura.ClsComptabilitat, txtFacClient.Text, Nothing)
            lblClientNom.Text = mClsFactura.ClsClient.ComDescripció
        End If
    End Sub

    Private Sub btnTriaDivisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaDivisa.Click
        Dim sDivisa As String
        sDivisa = TriaDivisa(txtFacDivisa.Text)
        ' Unlike the client lookup, an empty result is accepted here and clears the currency box.
        If sDivisa <> txtFacDivisa.Text Then
            txtFacDivisa.Text = sDivisa
            mClsFactura.FacDivisa = sDivisa
        End If
    End Sub

    Private Sub txtFacDivisa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFacDivisa.KeyDown
        If e.KeyCode = Keys.F1 Then
            btnTriaDivisa_Click(sender, e)
        End If
    End Sub

    Private Sub txtFacDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacDivisa.LostFocus
        txtFacDivisa.Text = UCase(Trim(txtFacDivisa.Text))
    End Sub

    Private Sub txtFacImportTotal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotal.GotFocus
        With txtFacImportTotal
            ' Selecting everything on entry lets new typing replace the old amount.
            .SelectAll()
        End With
    End Sub

    Private Sub txtFacImportTotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotal.LostFocus
        Try
            txtFacImportTotal.Text = Trim(txtFacImportTotal.Text)
            ' Blank input shows as 0. Other input goes through PuntToComa and CDbl and is shown
            ' with thousands grouping and two decimals, so 1234.5 becomes 1,234.50 in the
            ' culture's separators. Text that is not numeric makes CDbl throw, and the error is
            ' shown in a message.
            If Len(txtFacImportTotal.Text) = 0 Then
                txtFacImportTotal.Text = 0
            Else
                txtFacImportTotal.Text = Format(CDbl(PuntToComa(txtFacImportTotal.Text, False)), "#,0.00")
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtFacImportTotalDivisa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotalDivisa.GotFocus
        With txtFacImportTotalDivisa
            .SelectAll()
        End With
    End Sub

    Private Sub txtFacImportTotalDivisa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacImportTotalDivisa.LostFocus
        With txtFacImportTotalDivisa
            ' Uses two decimals without thousands grouping, unlike the total amount.
            .Text = Format(CDbl(PuntToComa(.Text, True)), "0.00")
        End With
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim mEfecte As New clsGwCCEfecte
        Try
            With mClsFactura
                Dim mId As Long
                ' Clearing first means the saved invoice depends only on the current control
                ' values, not on earlier lookups.
                .Buidar()
                .ClsComptabilitat = LaActual
                ' Appending "" turns a Nothing text into an empty series.
                .FacSerie = txtFacSerie.Text & ""
                .FacNúmero = txtFacNúmero.Text
                .FacData = dtpFacData.Value
                .FacClient = txtFacClient.Text
                .ClsClient.Carregar(.ClsComptabilitat, .FacClient, Nothing)
                .FacImportTotal = txtFacImportTotal.Text
                .FacDivisa = txtFacDivisa.Text
                ' A blank amount in the foreign currency is stored as 0.
                If Trim(txtFacImportTotalDivisa.Text) = "" Then
                    .FacImportTotalDivisa = 0
                Else
                    .FacImportTotalDivisa = txtFacImportTotalDivisa.Text
                End If

                ' An empty ComCodi after Carregar means no client was loaded for the typed code.
                If .ClsClient.ComCodi = "" Then
                    MsgBox(Trad("Entreu el codi de client{ES}Entre el código de cliente", "", False))
                    Exit Sub
                End If


                If .FacNúmero = 0 Then
                    MsgBox(Trad("Entreu el número de factura{ES}Entre el número de factura", "", False))
                    Exit Sub
                End If

                ' An id of 0 means no invoice with this series and number exists yet; any other id
                ' leads to the "already exists" message.
                mId = .CercarIdPerSerie_Número(LaActual, .FacSerie, .FacNúmero)
                If mId = 0 Then
                    Dim SèriesActuals As Array
                    Dim ExisteixSèrie As Boolean
                    ' When the accounting returns no series list, an empty array is used, so the
                    ' series is treated as new.
                    SèriesActuals = If(LaActual.ccFacturesSèries(), New String() {})
                    ' Despite its name, this flag stays True only when no existing series matches,
                    ' so True means the series is new.
                    ExisteixSèrie = True
                    Dim Serie As String
                    For Each Serie In SèriesActuals
                        ' The series are compared after trimming, so stray spaces do not create a
                        ' false new series.
                        If Trim(.FacSerie) = Trim(Serie) Then ExisteixSèrie = False : Exit For
                    Next

                    If ExisteixSèrie Then
                        Dim sMissatge As String = "La sèrie  #  és nova en aquesta comptabilitat. Segur que la voleu crear ?{ES}La serie  #  es nueva en esta contabilidad. Seguro que desea crearla ?"
                        ' The series replaces # before translation, and the message is preceded by
                        ' a translated heading.
                        sMissatge = Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad(Replace(sMissatge, "#", mClsFactura.FacSerie), "", False)

                        ' No is the default button, and any answer other than Yes leaves without
                        ' creating anything.
                        If MsgBox(sMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
                    End If

                    ' The item is created only after the invoice, because it needs the new FacId.
                    If .CrearNovaFactura(LaActual) = True Then
                        With mEfecte
                            .Buidar()
                            .ClsFactura = mClsFactura
                            .CarFactura = mClsFactura.FacId
                            ' A single item, number 1, covers the whole amount, and its due date
                            ' and status date are the invoice date.
                            .CarFacturaEfecte = 1
                            .CarImport = mClsFactura.FacImportTotal
                            If Trim(txtFacImportTotalDivisa.Text) = "" Then
                                .CarImportDivisa = 0
                            Else
                                .CarImportDivisa = mClsFactura.FacImportTotalDivisa
                            End If
                            .CarVenciment = mClsFactura.FacData
                            .CarDataSituació = mClsFactura.FacData
                            .CrearNouEfecte()

                            ' The new item's id is handed to frmCCCarteraTria only when creation
                            ' returned a non-zero id.
                            If .CarId <> 0 Then frmCCCarteraTria.mpbCarIdNouEfecte = .CarId
                        End With
                        ' The form closes only after a successful invoice creation; on failure it
                        ' stays open with the data entered.
                        Me.Close()
                    Else
                        MsgBox("frmCCFacturaFitxa.btnSortir_Click" & fCR(1) & Trad("No s'ha pogut crear la nova factura{ES}No se ha podido crear la nueva factura", "", False), MsgBoxStyle.Exclamation)
                    End If

                Else
                    MsgBox(Trad("Ja existeix una factura amb aquesta sèrie y número.{ES}Ya existe una factura con esta serie y número.", "", False))
                End If
            End With
        Catch ex As Exception
            MsgBox("frmCCFacturaFitxa.btnSortir_Click" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub txtFacNúmero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFacNúmero.LostFocus
        ' Int drops any fractional part, so 12.7 becomes "12" before the number is stored.
        txtFacNúmero.Text = Format(Int(PuntToComa(txtFacNúmero.Text, True)), "0")
    End Sub
End Class
