''' <summary>
''' Edits the grid row that is current in frmImportarExtracteBanc.DGV1. Load copies that row's cells
''' into the text boxes and loads the matching account and cost centre. The pick buttons reload
''' either one, and Accept writes the edited values back to the same row and closes. The two gateway
''' fields hold whatever account and cost centre were loaded last. The check routines read them to
''' turn a field red and show warnings. The cost-centre check reads the account, so the account has
''' to be loaded first.
''' </summary>
Public Class frmImportarExtracteBancEdit

    ''' <summary>
    ''' Shared by Load, both pick buttons and both check routines, so each check sees the most
    ''' recently loaded account or cost centre.
    ''' </summary>
    Private mClsGwCompte As New clsGwCompte, mClsGwCCost As New clsGwCentreCost

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Dim qControl As Object

        Try

            If Me.Tag <> "" Then Me.Text = Trad(Me.Tag, Me.Text, False)

            ' Only the form's direct child controls are walked, and each one with a non-empty Tag
            ' gets its caption from Trad.
            For Each qControl In Me.Controls
                If qControl.tag <> "" Then qControl.text = Trad(qControl.tag, qControl.text, False)
            Next

            ' If the grid has no current row, fila is Nothing and the first cell access throws,
            ' which the Catch below reports.
            Dim fila As DataGridViewRow = frmImportarExtracteBanc.DGV1.CurrentRow

            '------- Contrapartida ------------
            txtContrapartida.Text = Microsoft.VisualBasic.Left(fila.Cells("Contrapartida").Value, 9)

            ' Buidar runs before the conditional loads, so when neither the row nor the default
            ' supplies a code, the label reads the object as Buidar left it.
            mClsGwCompte.Buidar()

            If txtContrapartida.Text <> "" Then
                mClsGwCompte.Carregar(LaActual, txtContrapartida.Text, Nothing)
                zComprovarCompte()
            Else
                ' The default counterpart loads the account but leaves txtContrapartida empty, so
                ' Accept writes an empty Contrapartida unless one is picked.
                If frmImportarExtracteBanc.txtContrapartidaPerDefecte.Text <> "" Then
                    mClsGwCompte.Carregar(LaActual, frmImportarExtracteBanc.txtContrapartidaPerDefecte.Text, Nothing)
                    zComprovarCompte()
                End If
            End If

            lblComDescripció.Text = mClsGwCompte.ComDescripció

            '------- Centre de Cost ------------
            txtCCost.Text = Microsoft.VisualBasic.Left(fila.Cells("CCost").Value, 18)

            mClsGwCCost.Buidar()

            ' An empty code skips the load, and zComprovarCCost then exits early.
            If txtCCost.Text <> "" Then
                mClsGwCCost.Carregar(LaActual, txtCCost.Text, Nothing)
            End If

            lblCCostDescripció.Text = mClsGwCCost.CenDescripció

            ' This must run after the account section, because the check reads
            ' mClsGwCompte.ComCalCentreCost.
            zComprovarCCost()

            '------- Número de Document -------------------
            txtControl.Text = Microsoft.VisualBasic.Left(fila.Cells("Control").Value, 18)

            '------- Descripció --------------------------
            txtDescripció.Text = fila.Cells("Descripció").Value & fila.Cells("Descripció2").Value

            ' Formats to two decimals, for example 12.5 becomes 12.50.
            txtImport.Text = Format(fila.Cells("Import").Value, "0.00")

            ' A missing or non-date value falls back to today.
            If IsDate(fila.Cells("DataAss").Value) Then
                DateTimePicker1.Value = fila.Cells("DataAss").Value
            Else
                DateTimePicker1.Value = Today
            End If

            fila = Nothing

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub btnTriaCCost_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCCost.Click

        Dim lTriat As String = txtCCost.Text

        ' An empty result from TriaCentre leaves the field and the loaded cost centre unchanged.
        lTriat = TriaCentre(lTriat)

        If lTriat <> "" Then
            txtCCost.Text = lTriat
            mClsGwCCost.Carregar(LaActual, lTriat, Nothing)
            lblCCostDescripció.Text = mClsGwCCost.CenDescripció
            zComprovarCCost()
        End If

    End Sub

    Private Sub btnTriaCompte_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompte.Click

        Try

            Dim lTriat As String = txtContrapartida.Text

            lTriat = TriaCompte(lTriat)

            If lTriat <> "" Then
                txtContrapartida.Text = lTriat
                mClsGwCompte.Carregar(LaActual, lTriat, Nothing)
                lblComDescripció.Text = mClsGwCompte.ComDescripció
                zComprovarCompte()
            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click

        Try

            Dim lFila As DataGridViewRow = frmImportarExtracteBanc.DGV1.CurrentRow

            lFila.Cells("Contrapartida").Value = Trim$(txtContrapartida.Text)

            lFila.Cells("CCost").Value = Trim$(txtCCost.Text)

            lFila.Cells("Control").Value = Trim$(txtControl.Text)

            ' Text longer than 35 characters is split: a 50-character text puts characters 1–35
            ' here and 36–50 in Descripció2, which gets an empty string when the text is 35
            ' characters or fewer.
            lFila.Cells("Descripció").Value = Microsoft.VisualBasic.Left(txtDescripció.Text, 35)

            lFila.Cells("Descripció2").Value = Microsoft.VisualBasic.Mid(txtDescripció.Text, 36)

            ' If CDbl throws, the cells assigned above keep their new values and the form stays
            ' open after the message.
            lFila.Cells("Import").Value = CDbl(txtImport.Text)

            lFila.Cells("DataAss").Value = DateTimePicker1.Value

            Me.Close()

            lFila = Nothing

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub txtImport_LostFocus(sender As Object, e As System.EventArgs) Handles txtImport.LostFocus

        Try

            ' Runs on every focus loss, so the text is always turned back into a two-decimal
            ' figure after PuntToComa.
            txtImport.Text = Format(CDbl(PuntToComa(txtImport.Text, True)), "0.00")

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub zComprovarCCost()

        Dim lMissatge As String = ""

        ' txtImport's colour is the neutral reference, so a field that was red goes back to normal
        ' before the checks run again.
        txtCCost.BackColor = txtImport.BackColor
        If Trim$(txtCCost.Text) = "" Then Exit Sub

        ' Comprovar que el compte te cal centre de cost
        If mClsGwCompte.ComCalCentreCost = False Then
            lMissatge = Trad("Al compte # no li cal centre de cost{ES}La cuenta # no necesita centro de coste", "", True)
            lMissatge = Replace(lMissatge, "#", mClsGwCompte.ComCodi)
            txtCCost.BackColor = Color.Red
            MsgBox(lMissatge, MsgBoxStyle.Exclamation)
        End If

        If mClsGwCCost.CenBloquejat Then
            lMissatge = Trad(1360.014, "El centre de cost # està bloquejat", False)
            lMissatge = Replace(lMissatge, "#", mClsGwCCost.CenCodi)
            txtCCost.BackColor = Color.Red
            MsgBox(lMissatge, MsgBoxStyle.Exclamation)
        End If

        If mClsGwCCost.CenÉsOperatiu = False Then
            lMissatge = Trad("El centre de cost # té subcomptes{ES}El centro de coste # tiene subcuentas", "", True)
            lMissatge = Replace(lMissatge, "#", mClsGwCCost.CenCodi)
            txtCCost.BackColor = Color.Red
            MsgBox(lMissatge, MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub zComprovarCompte()

        Dim lMissatge As String = ""

        txtContrapartida.BackColor = txtImport.BackColor

        ' Only operativity is checked here. The "#" replacement changes the message only where the
        ' text Trad returns contains "#".
        If mClsGwCompte.ComÉsOperatiu = False Then
            lMissatge = Trad(9.032, "El compte té subcomptes", False)
            lMissatge = Replace(lMissatge, "#", mClsGwCompte.ComCodi)
            txtContrapartida.BackColor = Color.Red
            MsgBox(lMissatge, MsgBoxStyle.Exclamation)
        End If

    End Sub

End Class
