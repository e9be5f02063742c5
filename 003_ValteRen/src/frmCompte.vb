''' <summary>
''' Shows one account for editing its description, tax id, notes and cost-centre flag; the caller
''' sets mpComCodi before the form loads. Load translates the captions, loads the account into
''' mClsCompte and fills the controls. Exit compares the controls with the loaded values. If
''' something changed and the user agrees, it writes the values back, saves, and puts the code in
''' pbTriatCompteCodi, which Load clears first.
''' </summary>
Public Class frmCompte
    Private mPGC As String ' p.general comptable exercici
    Private mClsCompte As New clsGwCompte
    Public mpComCodi As String ' parametre d'entrada

    Private Sub frmCompte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'idioma
        pbTriatCompteCodi = "" ' memoritza el compte triat com a parametre de retorn
        Me.Text = Trad(Tag, "", True)
        ' Translates the captions of top-level controls, and one level deeper only inside controls
        ' whose name starts with "grp".
        For Each x In Me.Controls
            If x.tag <> "" Then x.text = Trad(x.tag, x.text, False)
            If LCase(Strings.Left(x.name, 3)) = "grp" Then
                For Each y In x.Controls
                    If y.tag <> "" Then y.text = Trad(y.tag, y.text, False)
                Next
            End If
        Next
        'mPGC
        mPGC = IIf(LaActual.PGC = "", "2008", LaActual.PGC)
        mClsCompte.Carregar(LaActual, mpComCodi, Nothing)
        txtComCodi.Text = mpComCodi
        txtComDescripció.Text = mClsCompte.ComDescripció
        lblPGC.Text = "PGC " & mPGC
        lblDescripcióPGC.Text = ""
        ' Only codes of up to four characters get the standard plan's description, shown only when
        ' it differs from the account's own description.
        If Len(mpComCodi) <= 4 Then
            lblDescripcióPGC.Text = GwMissatges.PGCComDescripció(mPGC, mpComCodi, LaActual.Idioma)
            lblDescripcióPGC.Visible = (lblDescripcióPGC.Text <> txtComDescripció.Text)
            lblPGC.Visible = (lblDescripcióPGC.Visible)
        Else
            lblPGC.Visible = False
        End If
        txtComNif.Text = mClsCompte.ComNif
        txtComObservacions.Text = mClsCompte.ComObservacions
        ' The checkbox is editable at level 0, or at deeper levels when the account is operative
        ' and the level-0 cost flag is off.
        If LaActual.OpcióCostos Then
            chkCostos.Enabled = False
            chkCostos.Visible = True
            chkCostos.Checked = mClsCompte.ComCalCentreCost
            If mClsCompte.ComNivell = 0 Then
                chkCostos.Enabled = True
            Else
                If Not mClsCompte.ComCostosNivell0 And mClsCompte.ComÉsOperatiu Then
                    chkCostos.Enabled = True
                End If
            End If
        Else
            chkCostos.Visible = False
        End If
    End Sub

    Private Sub btnConsultaPGCAssignació_Click(sender As Object, e As EventArgs) Handles btnConsultaPGCAssignació.Click
        ' The lookup uses only the first two characters of the code.
        PGC_ModelsComptesAnuals_AssignacióComptes(Strings.Left(txtComCodi.Text, 2), LaActual.PGC)
    End Sub

    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click
        With mClsCompte
            If .ComDescripció <> txtComDescripció.Text _
                Or .ComObservacions <> txtComObservacions.Text _
                Or .ComNif <> txtComNif.Text _
                Or .ComCalCentreCost <> chkCostos.Checked Then
                If MsgBox(Trad("Voleu desar els canvis ?{ES}Desea guardar los cambios ?", "", False), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    .ComDescripció = txtComDescripció.Text
                    .ComObservacions = txtComObservacions.Text
                    .ComNif = txtComNif.Text
                    ' Applies the same editability rule as Load, so a locked checkbox never
                    ' changes the cost flag.
                    If .ComNivell = 0 Then
                        .ComCostos = chkCostos.Checked
                    Else
                        If Not .ComCostosNivell0 And .ComÉsOperatiu Then
                            .ComCostos = chkCostos.Checked
                        End If
                    End If

                    .Desar(.ComCodi, Nothing)
                    pbTriatCompteCodi = .ComCodi
                End If
            End If
            ' Closes whether or not anything was saved.
            Me.Close()
        End With
    End Sub


End Class
