''' <summary>
''' A Windows form that records an unpaid bill effect: it marks a chosen effect as unpaid, creates a
''' new effect in its place and posts a two-line journal entry. The user picks a client, which opens
''' an effect chooser, and a cash account, which may be filled in from the effect's latest
''' remittance or collection. Every change to these fields rebuilds the preview in txtMostra through
''' zOmplirTxtMostra. btnAcceptar validates the date and accounts, then creates the replacement
''' effect, updates the original through mClsEfecte, and writes the journal header and lines in that
''' order.
''' </summary>
Public Class frmCCImpagats

    Private mPrimeraActivació As Boolean
    Private mClsClient As New clsGwCompte
    Private mClsEfecte As New clsGwCCEfecte

    ''' <summary>
    ''' The flag is set in Load and cleared on the first activation, so anything placed inside the
    ''' If runs once per opening of the form.
    ''' </summary>
    Private Sub Me_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the geometry under the form name, which is the key Me_Load reads it back with.
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ctrForm As Object
        Dim ctrControl As Object
        mPrimeraActivació = True
        Try
            ' Restores the position and size saved on closing, keyed by Me.Name, with limits taken
            ' from the size of pbfrmMenúGeneral.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
            Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)
            Me.Text = Trad(Me.Tag, Me.Text, False)
            ' Controls with a non-empty Tag get translated text. Only one level of nested controls
            ' is visited, and only inside controls whose names start with "grp" or "pan" in any
            ' case.
            For Each ctrForm In Me.Controls
                If ctrForm.tag <> "" Then
                    ctrForm.text = Trad(ctrForm.tag, ctrForm.text, False)
                End If
                If LCase(Strings.Left(ctrForm.name, 3)) = "grp" Or LCase(Strings.Left(ctrForm.name, 3)) = "pan" Then
                    For Each ctrControl In ctrForm.Controls
                        If ctrControl.tag <> "" Then
                            ctrControl.text = Trad(ctrControl.tag, ctrControl.text, False)
                        End If
                    Next
                End If
            Next
            ' camps opcionals
            lblImportDivisa.Visible = LaActual.OpcióDivisa
            ' The currency amount and currency code are shown only when the current set of books
            ' has the currency option enabled.
            txtCarImportDivisa.Visible = LaActual.OpcióDivisa
            txtFacDivisa.Visible = LaActual.OpcióDivisa
        Catch ex As Exception
            MsgBox(Me.Name & "_Load" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' ///////////////////////////////////////
    ' CLIENT
    ' ///////////////////////////////////////
    Private Sub btnTriaClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaClient.Click
        Dim sNumCompte As String
        Try
            ' When the box is empty, "430" is the starting value handed to TriaCompte. Otherwise
            ' the typed text is used.
            sNumCompte = IIf(txtClient.Text = "", "430", txtClient.Text)
            sNumCompte = TriaCompte(sNumCompte)
            ' An empty result, or the same account, leaves the box alone. Focus followed by TAB
            ' moves focus off txtClient, which fires txtClient_LostFocus to load the client and
            ' open the effect chooser.
            If sNumCompte <> txtClient.Text And sNumCompte <> "" Then
                txtClient.Text = sNumCompte
                txtClient.Focus()
                SendKeys.Send("{TAB}")
            End If
            zOmplirTxtMostra()
        Catch ex As Exception
            MsgBox(Me.Name & " btnTriaClient_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' ///////////////////////////////////////
    ' CAIXA
    ' ///////////////////////////////////////
    Private Sub btnTriaCaixa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriaCaixa.Click
        Dim sNumCompte As String
        Try
            ' Same pattern as the client button, with "572" as the starting value.
            sNumCompte = IIf(txtCaixa.Text = "", "572", txtCaixa.Text)
            sNumCompte = TriaCompte(sNumCompte)
            If sNumCompte <> txtCaixa.Text And sNumCompte <> "" Then
                txtCaixa.Text = sNumCompte
                ' The name comes from the shared pbTriatCompteDescripció instead of reloading the
                ' account.
                lblCaixaNom.Text = pbTriatCompteDescripció
            End If
            zOmplirTxtMostra()
        Catch ex As Exception
            MsgBox(Me.Name & " btnTriaCaixa_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub btnTriaEfecte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTriaEfecte.Click

        Dim cDialeg As frmCCTriaEfecteImpagat
        Dim clsCobrament As clsGwCCCobrament
        Dim clsRemesa As clsGWCCRemesa


        cDialeg = New frmCCTriaEfecteImpagat
        Try
            ' Reset before the dialog so a value left from an earlier choice is not taken as a new
            ' selection. If it is still 0 afterwards, nothing is loaded.
            pbTriat = 0
            With cDialeg
                ' The dialog gets the client code so it can list that client's effects.
                .mFacClient = txtClient.Text
                .ShowDialog()
                .Dispose()
            End With
            ' retorna
            ' pbTriat (efecte)
            ' pbTriatCompteDescripció
            ' pbTriatCaixa
            ' pbTriatCaixaNom
            If pbTriat <> 0 Then
                With mClsEfecte
                    ' Loads the chosen effect into mClsEfecte, which btnAcceptar later updates and
                    ' uses as the source of the copy.
                    .Carregar(LaActual, CLng(pbTriat))
                    txtSerie_Factura_Efecte.Text = .ClsFactura.xSèrie_i_Número & " · " & .CarFacturaEfecte
                    txtCarImport.Text = Format(.CarImport, "#,0.00")
                    txtCarImportDivisa.Text = Format(.CarImportDivisa, "#,0.00")
                    txtFacDivisa.Text = .ClsFactura.FacDivisa
                    txtCarSituació.Text = .CarSituació
                    txtCarDataSituació.Text = DataBuidaToNull(.CarDataSituació) & ""
                    txtDescripcio.Text = Trad("Impagat{ES}Impagado", "", False)
                    ' For an effect in situation "D", the cash fields are cleared and left for the
                    ' user. Otherwise the cash account is taken from the effect's latest
                    ' remittance or collection.
                    If .CarSituació = "D" Then
                        Me.lblClientDescompte.Text = .ClsFactura.FacDescompte
                        ' esborrar caixa
                        txtCaixa.Text = ""
                        lblCaixaNom.Text = ""
                        lblCaixaDescompte.Text = ""
                        lblCaixaDescompteNom.Text = ""
                    Else
                        ' última remesa
                        clsRemesa = New clsGWCCRemesa
                        With clsRemesa
                            .CercarPerEfecte(LaActual, CLng(pbTriat))
                            ' A RemCapId of 0 means no remittance was found for the effect, so the
                            ' labels and cash box keep their current values.
                            If .RemCapId <> 0 Then
                                Me.lblÚltimaRemesa.Text = "Rem. " & .RemCapId & "  " & .RemCapData & "  " & .RemCapCaixa
                                ' caixa
                                Me.txtCaixa.Text = .RemCapCaixa
                                .ClsCaixa.Carregar(LaActual, .RemCapCaixa, Nothing)
                                Me.lblCaixaNom.Text = .ClsCaixa.ComDescripció
                            End If
                        End With
                        ' últim cobrament
                        clsCobrament = New clsGwCCCobrament
                        With clsCobrament
                            .CercarPerEfecte(LaActual, CLng(pbTriat))
                            If .CobrCapId <> 0 Then
                                Me.lblÚltimCobrament.Text = "Cobr. " & .CobrCapId & "  " & .CobrCapData & "  " & .CobrCapCaixa
                                ' caixa
                                If .CobrCapData > clsRemesa.RemCapData Then
                                    Me.txtCaixa.Text = .CobrCapCaixa
                                    .ClsCaixa.Carregar(LaActual, .CobrCapCaixa, Nothing)
                                    Me.lblCaixaNom.Text = .ClsCaixa.ComDescripció
                                End If
                            End If
                        End With

                    End If
                End With
            End If
            ' Rebuilt even when no effect was picked, so the preview matches whatever the fields
            ' now hold.
            zOmplirTxtMostra()
        Catch ex As Exception
            MsgBox(Me.Name & " btnTriaEfecte_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ' ---------------------------------------------------------------
    ' client
    ' ---------------------------------------------------------------
    Private Sub txtClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClient.KeyPress
        ' Enter is swallowed and turned into Tab, so leaving the box fires LostFocus and its
        ' reload.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtClient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClient.LostFocus
        ' Reloads only when the typed code differs from the client already loaded, so tabbing
        ' through without changes does not reopen the effect chooser.
        If mClsClient.ComCodi <> txtClient.Text Then
            mClsClient.Carregar(LaActual, txtClient.Text, Nothing)
            lblClientNom.Text = mClsClient.ComDescripció

            ' A new client immediately opens the effect chooser for that client.
            btnTriaEfecte_Click(Nothing, Nothing)
            zOmplirTxtMostra()
        End If
    End Sub

    ' ---------------------------------------------------------------
    ' caixa
    ' ---------------------------------------------------------------
    Private Sub txtCaixa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCaixa.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCaixa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaixa.LostFocus
        Dim clsCompte As New ValteRen.clsGwCompte

        ' Unlike the client box, the account is reloaded on every focus loss, whether or not the
        ' code changed.
        clsCompte.Carregar(LaActual, txtCaixa.Text, Nothing)
        lblCaixaNom.Text = clsCompte.ComDescripció
        zOmplirTxtMostra()

    End Sub

    ' ---------------------------------------------------------------
    ' descripció
    ' ---------------------------------------------------------------
    Private Sub txtDescripcio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescripcio.KeyPress
        ' Enter is swallowed and turned into Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDescripcio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcio.LostFocus

        zOmplirTxtMostra()

    End Sub

    Private Sub zOmplirTxtMostra()
        Dim sCtrl As String
        ' Invoice/effect text padded or cut to 15 characters so the control column lines up in the
        ' preview.
        sCtrl = Strings.Left(LTrim(txtSerie_Factura_Efecte.Text) & Space(15), 15)
        ' Header row of fixed-width columns: date 11, account 10, description 36, control 16, then
        ' two 12-wide columns ending in "D" and "H".
        txtMostra.Text = Strings.Left(Trad(8, "Data", False) & Space(11), 11) &
                         Strings.Left(Trad(9, "Compte", False) & Space(10), 10) &
                         Strings.Left(Trad(10, "Descripció", False) & Space(36), 36) &
                         Strings.Left(Trad(17, "Control", False) & Space(16), 16) & Space(9) & "D  " & Space(9) & "H  " & vbCrLf
        'Realitza la columna de dalt per a poder visualitzar el separador
        txtMostra.Text = txtMostra.Text _
                       & Strings.Left(dtpData.Value.Date & Space(11), 11) _
                       & Strings.Left(txtCaixa.Text & Space(10), 10) _
                       & Strings.Left(Trim(txtDescripcio.Text) & " " & lblClientNom.Text & Space(36), 36) _
                       & sCtrl _
                       & Space(12) _
                       & Strings.Right(Space(12) & Trim(txtCarImport.Text), 12) _
                       & vbCrLf
        ' Client line: the date column is blank, the description shows the cash account's name,
        ' and the amount is prefixed with "-". A 9-character -1,234.56 gets 3 leading spaces in
        ' the H column.
        txtMostra.Text = txtMostra.Text _
                       & Space(11) _
                       & Strings.Left(txtClient.Text & Space(10), 10) _
                       & Strings.Left(Trim(txtDescripcio.Text) & " " & lblCaixaNom.Text & Space(36), 36) _
                       & sCtrl _
                       & Space(12) _
                       & Strings.Right(Space(12) & "-" & Trim(txtCarImport.Text), 12) _
                       & vbCrLf
    End Sub

    Private Sub dtpData_LostFocus(ByVal sender As Object,
                                  ByVal e As System.EventArgs) Handles dtpData.LostFocus
        ' Leaving the date picker refreshes the preview's date column.
        zOmplirTxtMostra()
    End Sub

    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim dData As Date
        Dim idEfecte As Long
        Dim clsEfecte As clsGwCCEfecte
        Dim clsAssentamentCap As clsGwAssentCap
        Dim clsAssentamentDet As clsGwAssentDet
        Dim sCtrl As String '1.020
        Dim sObs As String

        Try
            ' .Date drops the time part, so both the period checks and the stored dates use
            ' midnight of the chosen day.
            dData = dtpData.Value.Date
            'comprovar que la data entra dins de l'exercici
            If Not LaActual.ÉsExercici(dData) Then
                MsgBox("( " & dData & " )" & fCR(1) & Trad(8.014, "La data és fora de l'exercici.", False) & fCR(1) _
                       & LaActual.DataInici & "  -  " & LaActual.DataFi,
                       MsgBoxStyle.Exclamation)
                dtpData.Focus()
                Exit Sub
            End If

            ' The lock check applies only when a lock date is set, i.e. differs from pbDataBuida.
            ' Dates on or before the lock date are refused.
            If LaActual.DataBloqueig <> pbDataBuida Then
                If dData <= LaActual.DataBloqueig Then
                    MsgBox(Trad(6110.11, "Bloquejar qualsevol moviment fins a la data:", False) & "  " _
                                 & LaActual.DataBloqueig & fCR(1) _
                                 & Trad(3.002, "Procés cancelat.", False),
                                 MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            'comprovar el compte complet
            'client
            If Not zComprovarCompte(txtClient.Text, False, True, "", "", True) Then
                txtClient.Focus()
                Exit Sub
            End If
            'caixa
            If Not zComprovarCompte(txtCaixa.Text, False, True, "", "", True) Then
                txtCaixa.Focus()
                Exit Sub
            End If

            'escollir un diari actiu correcte
            If Not EscollirDiariActiu(LaActual) Then
                Exit Sub
            End If

            'comprovar que no existeix
            clsEfecte = New clsGwCCEfecte
            Dim F As Integer
            ' Una factura pot tenir +99 efectes impagats (límit de taules)
            For F = 0 To 100
                idEfecte = mClsEfecte.CarFacturaEfecte + 50 + F ' 50 primer efecte creat de renovació impagat
                clsEfecte.CercarPerCarFacturaEfecte(LaActual, mClsEfecte.CarFactura, idEfecte)
                If clsEfecte.CarFactura = 0 Then
                    F = 0
                    Exit For
                End If
            Next
            If F <> 0 Then
                MsgBox("ERROR." & Trad("Impossible crear un nou efecte en aquesta factura{ES}Imposible crear un nuevo efecto en esta factura", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' The note keeps the old observations and appends the tag and the old and new numbers,
            ' e.g. "…2->52", cut to 60 characters. The same text is stored on both effects.
            sObs = Strings.Left(Trim(mClsEfecte.CarObservacions) _
                   & Trad("Renov.Imp.{ES}Renov.Inp.", "", False) _
                   & mClsEfecte.CarFacturaEfecte & "->" & idEfecte, 60)

            ' Loads a full copy of the original effect, so the new effect inherits its invoice,
            ' amounts and other fields. Only the fields set below change.
            clsEfecte.Carregar(LaActual, mClsEfecte.CarId)

            ' crear el nou efecte
            With clsEfecte
                ' The id is cleared on the copy so CrearNouEfecte works on it as a new record and
                ' mClsEfecte keeps pointing at the original.
                .CarId = 0
                .CarFacturaEfecte = idEfecte
                .CarSituació = ""
                .CarDataSituació = dData
                .CarObservacions = sObs
                .CarImpagat = False
                If Not .CrearNouEfecte Then Exit Sub
            End With

            ' donar de baixa l'efecte
            With mClsEfecte
                ' The original effect is saved with situation "Z" and the unpaid flag set. The
                ' replacement is created with an empty situation and the flag cleared.
                .CarSituació = "Z"
                .CarDataSituació = dData
                .CarObservacions = sObs
                .CarImpagat = True
                .Desar(LaActual)
            End With

            'incorporar assentament
            clsAssentamentCap = New clsGwAssentCap
            With clsAssentamentCap
                .Buidar()
                .ClsComptabilitat = LaActual
                ' The next entry number for the active journal is fetched before the date and
                ' journal are set and the header is created.
                .BuscarNouAscNúmero(LaActual.DiariActiuId, False, Nothing)
                .AscData = dData
                .AscDiari = LaActual.DiariActiuId
                If Not .CrearNouAssentCap() Then
                    MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End With

            'crear apunts
            clsAssentamentDet = New clsGwAssentDet
            '(1.020) variables
            sCtrl = Strings.Left(Trim(txtSerie_Factura_Efecte.Text) & Space(60), 60)
            'caixa
            With clsAssentamentDet
                .Buidar()
                .clsAssentCap = clsAssentamentCap
                ' Each line is tied to the header through the id returned by CrearNouAssentCap, so
                ' the header must be created first.
                .AsdIdCap = clsAssentamentCap.AscIdCap
                .AsdLínia = 1
                .AsdCompte = txtCaixa.Text
                .AsdCentreCost = ""
                .AsdDH = "H"
                ' Cut to 35 characters, the same limit as txtDescripcio.MaxLength. Each journal
                ' line uses the counterpart account name, the same way the preview rows show it.
                .AsdDescripció = Strings.Left(Trim(txtDescripcio.Text) & " " & lblClientNom.Text, 35)
                .AsdControl = sCtrl
                ' Amounts come from the copied effect, which carries the original's amount and
                ' currency.
                .AsdImport = clsEfecte.CarImport
                .AsdIdDivisa = clsEfecte.ClsFactura.FacDivisa
                .AsdImportDivisa = clsEfecte.CarImportDivisa
                .AsdTipus = "C"
                ' The line is added to the entry's totals only when it was created.
                If .CrearNouAssentDet(Nothing) Then .AcumularAssentament(1)
            End With
            'client
            With clsAssentamentDet
                .Buidar()
                .clsAssentCap = clsAssentamentCap
                .AsdIdCap = clsAssentamentCap.AscIdCap
                .AsdLínia = 2
                .AsdCompte = txtClient.Text
                .AsdCentreCost = ""
                .AsdDH = "H"
                ' The client line's description uses the cash account's name, mirroring the cash
                ' line.
                .AsdDescripció = Strings.Left(Trim(txtDescripcio.Text) & " " & lblCaixaNom.Text, 35)
                .AsdControl = sCtrl
                ' Both lines are "H". The cash line carries the positive amount and the client
                ' line the negated one, so the two amounts sum to zero, as in the preview rows.
                .AsdImport = -clsEfecte.CarImport
                .AsdIdDivisa = clsEfecte.ClsFactura.FacDivisa
                .AsdImportDivisa = -clsEfecte.CarImportDivisa
                .AsdTipus = "C"
                If .CrearNouAssentDet(Nothing) Then .AcumularAssentament(1)
            End With
            'informar
            MsgBox(Trad("Ha quedat creat el nou efecte {ES}Ha sido creado el nuevo efecto ", "", False) & clsEfecte.ClsFactura.FacNúmero & " / " & idEfecte)

        Catch ex As Exception
            MsgBox(Me.Name & " btnAcceptar_Click" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
