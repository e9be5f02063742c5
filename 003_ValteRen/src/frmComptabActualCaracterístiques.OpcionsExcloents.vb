' Handles the optional features on the current-accounting characteristics form, each applied
' straight to the shared LaActual object and saved key by key through DesarClau. Turning cost
' control on opens a level-picking dialog, reads its result from pbTriatBoolean and pbTriats,
' builds the centre and account level tables, and creates default zero-filled centres. Turning it
' off clears those settings and detaches centres from centres, accounts, entries and predefined
' entries. The client portfolio option replaces the basic receivables option and cannot be
' switched off. When the user declines or cancels, a handler sets Checked back, because Click runs
' after the box has already toggled.
Partial Public Class frmComptabActualCaracterístiques
  Inherits System.Windows.Forms.Form

#Region "Accions a les Variables de Classe en carregar el Formulari"


#End Region

#Region "Events producats en Accions excloents als Controls de formulari"

  Private Sub chkCostos_Click(sender As System.Object, e As System.EventArgs) Handles chkCostos.Click
    Try
      Dim s As String

      If chkCostos.Checked = True Then
        Dim frm As New frmComptabActualActivarCostos
        ' The dialog is modal, so pbTriatBoolean and pbTriats are read only after the user has
        ' finished choosing levels.
        frm.ShowDialog()
        frm.Dispose()
        If pbTriatBoolean Then
          s = Trad("Voleu activar el control de costos amb els paràmetres anteriors ?{ES}¿Desea activar el control de costes con los parámetros anteriores ?)", "", False)
          If MsgBox(s, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim St As String
            St = ""
            For Each Ru As Byte In pbTriats
              St = St & Ru
            Next
            With LaActual
              .OpcióCostos = True
              .DesarClau("DadOpCost", aSqlBoolean(True), Nothing)
              .DesarClau("DadNivellsCostos", St, Nothing)
              .NivellsCostosCentresQuants = Len(St)

              For i = 1 To .NivellsCostosCentresQuants
                .NivellsCostosComptes(i - 1) = pbTriats(i)
                .NivellsCostosCentres(i - 1) = pbTriats(i)

                ' Every centre level adds a trailing separator to the accounts text, because the
                ' account levels are appended after it in the next loop.
                .NivellsCostosComptesText &= (pbTriats(i) & ", ")
                .NivellsCostosCentresText &= (pbTriats(i))
                If i <> .NivellsCostosCentresQuants Then
                  .NivellsCostosCentresText &= ", "
                Else
                  ' The last chosen level sets the operational centre length, which offsets every
                  ' account level below.
                  .LongitudCentreCostOperatiu = pbTriats(i)
                End If
              Next
              txtNivellsCostos.Text = .NivellsCostosCentresText
              For i2 = 1 To .NivellsQuants
                Dim Rv As Byte
                ' Each account level is the centre length plus an accounting level; for example, a
                ' centre length of 4 and an accounting level of 3 give 7.
                Rv = CByte(.LongitudCentreCostOperatiu + .Nivells(i2 - 1))
                .NivellsCostosComptes(.NivellsCostosCentresQuants + i2 - 1) = Rv
                .NivellsCostosComptesText &= Rv
                If i2 <> .NivellsQuants Then .NivellsCostosComptesText &= ", "
              Next

              ' The combined table holds the centre levels first, then the shifted accounting
              ' levels, so its count is the sum of both.
              .NivellsCostosComptesQuants = .NivellsQuants + .NivellsCostosCentresQuants
              ' The default centre is a zero string as long as the operational length; a length of
              ' 4 gives "0000".
              .CentreCostPredeterminat = Strings.Left("000000000", .LongitudCentreCostOperatiu)
              .DesarClau("DadCentreCost", .CentreCostPredeterminat, Nothing)
              txtCentreCostPredeterminat.Text = .CentreCostPredeterminat
              ' Existing centres are removed first so that only the newly generated zero-coded
              ' centres remain.
              LaActual.CentresEliminarTots()
              Dim cGCC As New clsGwCentreCost
              Dim dt As Byte
              ' Zero slots mark unused levels and are skipped; levels 2 and 4 would create centres
              ' "00" and "0000", each described by its own code.
              For Each dt In .NivellsCostosCentres
                If dt <> 0 Then
                  With cGCC
                    .Buidar()
                    .CenCodi = Strings.Left("000000000", dt)
                    .CenDescripció = .CenCodi
                    .ClsComptabilitat = LaActual
                    .Crear(Nothing)
                  End With
                End If
              Next
              ' Accounts in groups 6 and 7 get cost assignment, which the final message reports to
              ' the user.
              LaActual.ComptesAssignarCostosGrups6i7()
              s = Trad(201, "Procés finalitzat", False) & fCR(2)
              s = s & Trad(6112.137, "Aquesta comptabilitat, ara ja té control de costos", False) & fCR(1)
              s = s & Trad(6112.138, "Al Pla de Comptes s'han assignat a costos els comptes del grup 6 i 7", False) & fCR(1)
              s = s & Replace(Trad(6112.139, "Als Centres de Cost s'ha obert el centre #", False), "#", LaActual.CentreCostPredeterminat) & fCR(1)
              s = s & Replace(Trad(6112.141, "S'ha establert el centre # com a predeterminat", False), "#", LaActual.CentreCostPredeterminat) & fCR(2)
              s = s & Trad(6112.142, "Ara, actualitzeu els assentaments fent una REACUMULACIÓ D'ASSENTAMENTS", False) & fCR(1)
              s = s & Trad(6112.143, "(Menú general/Utilitats/Comptabilitat Actual/ Reacumular els Assentaments)", False)
              MsgBox(s, MsgBoxStyle.Information)
            End With
          Else
            ' The user refused to apply the parameters, so the box is unticked again to match the
            ' unchanged state.
            chkCostos.Checked = False
          End If
        Else
          ' The dialog returned without a selection, so cost control stays off.
          chkCostos.Checked = False
        End If
      Else

        s = Trad(111, "ATENCIÓ !!", False) & fCR(2)
        s = s & Trad(6112.132, "La desactivació del control de Costos comportarà la pèrdua de TOTA la", False) & " "
        s = s & Trad(6112.133, "informació referent als actuals Centres de Cost.", False) & fCR(2)
        s = s & Trad(6112.134, "Segur que voleu DESACTIVAR l'opció de costos i ELIMINAR-NE la informació ?", False)
        ' DefaultButton2 makes No the default answer for this destructive action.
        If MsgBox(s, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
          With LaActual
            .OpcióCostos = False
            .DesarClau("DadOpCost", aSqlBoolean(False), Nothing)
            .DesarClau("DadNivellsCostos", "", Nothing)
            txtNivellsCostos.Text = ""
            .NivellsCostosCentresText = ""
            .NivellsCostosCentresQuants = 0
            .NivellsCostosComptesText = ""
            .NivellsCostosComptesQuants = 0

            txtCentreCostPredeterminat.Text = ""
            .CentreCostPredeterminat = ""
            .LongitudCentreCostOperatiu = 0
            ' Every slot of both level arrays is zeroed so that no old level survives a later
            ' reactivation.
            For Rc As Integer = 0 To UBound(.NivellsCostosCentres)
              .NivellsCostosCentres(Rc) = 0
            Next
            For Rc As Integer = 0 To UBound(.NivellsCostosComptes)
              .NivellsCostosComptes(Rc) = 0
            Next
            .DesarClau("DadNivellsCostos", "", Nothing)
            .DesarClau("DadCentreCost", "", Nothing)

            ' The wait cursor covers the bulk removals that follow.
            Cursor = Cursors.WaitCursor

            .CentresEliminarTots()
            .ComptesDesassignarCostosTots()

            .AssentamentsDesassignarCentresDeCostTots()
            .AssentamentsPredefinitsDesassignarCentresDeCostTots()
            Cursor = Cursors.Default
          End With
          s = Trad(201, "Procés finalitzat", False) & fCR(2)
          s = s & Trad(6112.136, "Aquesta comptabilitat, ara ja no té control de costos", False)
          MsgBox(s, MsgBoxStyle.Information)
        Else
          ' The user declined the deactivation, so the box is ticked again.
          chkCostos.Checked = True
        End If
      End If

    Catch ex As Exception
      ' Any failure is shown with the form and method name, and the options already saved before
      ' the failure stay as they are.
      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  Private Sub chkIRPF_Click(sender As System.Object, e As System.EventArgs) Handles chkIRPF.Click

  End Sub

  Private Sub chkCar_Click(sender As System.Object, e As System.EventArgs) Handles chkCar.Click
    Try
      Dim s As String
      If chkCar.Checked Then
        ' The basic receivables option and the portfolio option exclude each other, so the user
        ' must agree to replace the basic one.
        If chkCob.Checked Then
          s = "Actualment, teniu activada l'opció bàsica del control d'efectes a cobrar." & fCR(1)
          s = s & "Voleu substituir aquesta opció per la de 'Gestió de Cartera de Clients' ?{ES}Actualmente tiene activada la opción básica del control de efectos a cobrar." & fCR(1)
          s = s & "Desea sustituir dicha opción por la de 'Gestión de Cartera de Clientes' ?"
          If MsgBox(Trad(s, "", False), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            chkCar.Checked = False
            Exit Sub
          End If
          Cursor = Cursors.WaitCursor
          chkCob.Checked = False
          Cursor = Cursors.Default
          ' When the second value returned by VencimCobrMinMaxId is positive, the user is told how
          ' to move the existing receivables to the new management.
          If LaActual.VencimCobrMinMaxId()(1) > 0 Then
            s = "Els efectes a cobrar existents a l'opció bàsica desactivada, els podreu traspassar a la nova gestió des del menú general 'Gestió Cartera de Clients'" & fCR(1)
            s = s & "{ES}Los efectos a cobrar existentes en la opción básica desactivada los podrá traspasar a la nueva gestión desde el menú general 'Gestión Cartera de Clentes'"
            MsgBox(Trad(s, "", False), MsgBoxStyle.Information)
          End If

        End If
        Cursor = Cursors.WaitCursor
        LaActual.OpcióCarCli = True
        LaActual.DesarClau("DadOpCarCli", aSqlBoolean(True), Nothing)
        ' Enabling the portfolio also clears its stored situation, both in memory and in the saved
        ' key.
        LaActual.CarCliSituació = ""
        LaActual.DesarClau("DadCarCliSituació", "", Nothing)
        Cursor = Cursors.Default
      Else
        ' Once enabled, the portfolio option cannot be unchecked; the box is restored after the
        ' warning.
        MsgBox(Trad("No es pot descativar l'opció 'Gestió de Cartera de Clients'{ES}No se puede desactivar la opción 'Gestión de Cartera de Clientes'", "", False), MsgBoxStyle.OkOnly)
        chkCar.Checked = True
      End If
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnAjuda_Click(sender As System.Object, e As System.EventArgs) Handles btnAjuda.Click
    TutorialApartats(7)
  End Sub

  Private Sub btnTriaPaís_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaPaís.Click
    Dim St As String
    ' An empty result means nothing was picked, so the field and label keep their current values.
    St = TriaPaís(txtPaís.Text)
    If Len(St) > 0 Then
      txtPaís.Text = St
      ' The label takes the description that the picker left in pbTriatDescripció.
      lblPaís.Text = pbTriatDescripció
    End If

  End Sub

  Private Sub btnTriaPaís_LostFocus(sender As Object, e As System.EventArgs) Handles btnTriaPaís.LostFocus
    ' The code is trimmed and upper-cased before the description lookup, so that typed variants
    ' resolve to the same country.
    txtPaís.Text = Trim(UCase(txtPaís.Text))
    lblPaís.Text = mClsPaís.xDescripció(txtPaís.Text, "")
  End Sub

  Private Sub txtPaís_LostFocus(sender As Object, e As System.EventArgs) Handles txtPaís.LostFocus
    txtPaís.Text = Trim(UCase(txtPaís.Text))
    lblPaís.Text = mClsPaís.xDescripció(txtPaís.Text, "")
    ' The country is saved only when it differs from the stored value, which avoids a write on
    ' every loss of focus.
    If txtPaís.Text <> LaActual.Pais Then
      LaActual.Pais = txtPaís.Text
      LaActual.DesarClau("DadPais", txtPaís.Text, Nothing)
    End If
  End Sub
#End Region
End Class
