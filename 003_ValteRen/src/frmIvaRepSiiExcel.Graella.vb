' Loads the SII VAT-register rows (IvaRep joined to entry detail, entry header, accounts and
' fiscal data) into mGridTable through an OleDb adapter and shows them read-only in dgv1 via
' BS_DGV and the navigator BN_DGV. zConfiguraGrid then lays out and orders the columns and hides
' the rest. When mCalOmplirDadesDefecte is set, each loaded row is passed to clsGwIvaRep on a
' writable connection, and the grid is reloaded once. Cell formatting colours the status column
' and flags empty required fields in red. The four mark buttons pass status codes to zMarcar.
Partial Public Class frmIvaRepSiiExcel
  Inherits System.Windows.Forms.Form

#Region "Declaracions"

#End Region

  Private Sub zConfiguraGrid()

    ' c is the next display position, so the order of the With blocks below is the on-screen
    ' order. Each column name must exist in the query result, otherwise the exception reaches the
    ' handler in zOmplirGrid.
    Dim c As Integer
    With dgv1
      .ReadOnly = True
      .AllowUserToAddRows = False
      .AllowUserToDeleteRows = False
      .RowHeadersWidth = 25
      .EnableHeadersVisualStyles = False
      .ColumnHeadersVisible = True
      .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
      .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End With

    c = 0

    With dgv1.Columns("IvRSiiTramesa")
      .Width = 60
      .HeaderText = Trad(1820.001, "Situació tramesa SII", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("AscData")
      .Width = 68
      .HeaderText = Trad(8, "Data", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRDataExpedicióFactura")
      .Width = 68
      .HeaderText = Trad(8.019, "Data expedició factura", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRNif")
      .Width = 80
      .HeaderText = Trad(121, "Nif", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRTipusIdentificació")
      .Width = 30
      .HeaderText = "Tip. Id."
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRPaís")
      .Width = 30
      .HeaderText = Trad(9505, "País", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("AsdCompte")
      .Width = 65
      .HeaderText = Trad(9, "Compte", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRNom")
      .Width = 175
      .HeaderText = Trad(29, "Nom", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRSerieFactura")
      .Width = 40
      .HeaderText = Trad(120.003, "sèrie", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRDocument")
      .Width = 70
      .HeaderText = Trad(120, "Factura", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRTipusFactura")
      .Width = 30
      .HeaderText = "Tip. Fact."
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRClauRègimEspecial")
      .Width = 35
      .HeaderText = "Cl. Reg. Esp."
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRTipusOperació")
      .Width = 35
      .HeaderText = "Tip Oper"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRNúmero")
      .Width = 50
      .HeaderText = "Número reg. Iva"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRBase")
      .Width = 80
      .HeaderText = Trad(122, "base imposable", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      ' "#,0.00" shows 1234.5 as 1,234.50, using the current culture's separators.
      .DefaultCellStyle.Format = "#,0.00"
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("AsdImport")
      .Width = 70
      .HeaderText = Trad(123, "import IVA", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      .DefaultCellStyle.Format = "#,0.00"
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRPercent")
      .Width = 35
      .HeaderText = "%"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      .DefaultCellStyle.Format = "0.00"
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("AscDiari")
      .Width = 35
      .HeaderText = Trad(51, "diari", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("xAssentament")
      .Width = 55
      .HeaderText = Trad(18.001, "Assent.", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRResum")
      .Width = 35
      .HeaderText = Trad(124.001, "res", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRBloquejat")
      .Width = 35
      .HeaderText = Trad(46.001, "bloq.", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRClaveOper")
      .Width = 30
      .HeaderText = "Clv"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRDataOper")
      .Width = 68
      .HeaderText = Trad(8.017, "DataOper", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRRecEquiv")
      .Width = 40
      .HeaderText = "Rec. Equiv."
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRNoSubjecta")
      .Width = 40
      .HeaderText = "No Suj"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRExempta")
      .Width = 40
      .HeaderText = "Exem"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRCausaExempció")
      .Width = 40
      .HeaderText = "Causa exem"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRNoExemptaTipus")
      .Width = 40
      .HeaderText = "No Exem Tip."
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRArrSit")
      .Width = 40
      .HeaderText = "Arr. Sit"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRArrRefCad")
      .Width = 150
      .HeaderText = "Arrend. Ref. Cadastral"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRId")
      .Width = 45
      .HeaderText = "IvRId"
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      .DisplayIndex = c : c += 1
    End With

    With dgv1.Columns("IvRDescripcióOperació")
      .Width = 500
      .HeaderText = Trad(1620.021, "Descripció de l'operació", True)
      .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .DisplayIndex = c : c += 1
    End With

    ' After the 32 blocks above, c is 32. Setting DisplayIndex shifts the other columns, so every
    ' column not named above ends at position 32 or later and is hidden.
    For Each C1 As DataGridViewColumn In dgv1.Columns
      If C1.DisplayIndex >= c Then
        C1.Visible = False
      End If
    Next

  End Sub

  Private Sub zOmplirGrid()

    Dim ORD As String

    Try

      ' Default sort order. DESC applies only to the last key, IvRRecEquiv.
      ORD = ("IvRSiiTramesa, IvRDataExpedicióFactura, AscIdCap, IvRNif, IvRSerieFactura, IvRDocument, IvRBase, IvRRecEquiv DESC")

      ' Every IvaRep row is kept even without matching detail, header, account or fiscal data.
      ' xAssentament joins entry number and line, e.g. 152 and 3 give "152.3".
      mSelect = "SELECT IvaRep.*, AssentDet.*, AssentCap.*, DadesFiscals.DadFisNif, DadesFiscals.DadFisNom, DadesFiscals.DadFisPaís," _
              & "AscNúmero & '.' & AsdLínia as xAssentament " _
              & "FROM (AssentCap RIGHT JOIN ((IvaRep LEFT JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet) LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON AssentCap.AscIdCap = AssentDet.AsdIdCap) LEFT JOIN DadesFiscals ON IvaRep.IvRNif = DadesFiscals.DadFisNif "
      ' The range filter is used only when the process argument equals XlsSiiRep
      ' (case-insensitive) and both options are non-empty. For example, options 100 and 250 keep
      ' detail ids 100 to 250 inclusive, sorted by IvRNúmero. A non-numeric option makes CLng
      ' throw, and the message box shows it.
      If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") _
          And CBool(pbComLinArgOpció1 <> "") _
          And CBool(pbComLinArgOpció2 <> "") Then
        mSelect &= "Where IvRAsdIdDet >= " & CLng(pbComLinArgOpció1) & " And IvRAsdIdDet <= " & CLng(pbComLinArgOpció2) & " Order by IvRNúmero"
      Else
        mSelect &= "Order by " & ORD
      End If

      ' Loading uses the read-only connection string. The writable one is opened only for the
      ' default-fill pass.
      Dim CAPCALERA As OleDb.OleDbConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
      CAPCALERA.Open()
      mGridAdapt = New OleDb.OleDbDataAdapter(mSelect, CAPCALERA)

      mGridTable = New DataTable
      mGridAdapt.Fill(mGridTable)

      BS_DGV.DataSource = mGridTable
      dgv1.DataSource = BS_DGV

      ' Clears any filter left on the binding source from an earlier load.
      BS_DGV.Filter = ""

      ' Matches the read-only grid, so the navigator cannot add or delete rows.
      With BN_DGV
        .DeleteItem.Visible = False
        .AddNewItem.Visible = False
        .BindingSource = BS_DGV
      End With
      CAPCALERA.Close()
      CAPCALERA.Dispose()

      ' Runs after binding because it looks up the columns generated from mGridTable.
      zConfiguraGrid()

      ' Runs only when mCalOmplirDadesDefecte is set; otherwise the loaded data is shown as it
      ' stands.
      If mCalOmplirDadesDefecte Then

        Dim oRepSii As New clsGwIvaRep

        Me.Cursor = Cursors.WaitCursor
        Dim CAP As OleDb.OleDbConnection = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        CAP.Open()

        ' Walks the bound rows. A null IvRId makes CLng throw and stops the pass at that row.
        For Each MyRow As DataGridViewRow In dgv1.Rows
          Dim IvRId As Long = CLng(MyRow.Cells("IvRId").Value)
          Dim IvRNif As String = MyRow.Cells("IvRNif").Value & ""

          ' One clsGwIvaRep instance is reused for each row. Carregar is called before
          ' OmplirDadesIncompletesDeDadesFiscalsValorsDefecte, both with the same id and
          ' connection.
          With oRepSii
            .Carregar(LaActual, IvRId, CAP)
            .OmplirDadesIncompletesDeDadesFiscalsValorsDefecte(LaActual, IvRId, CAP)
          End With

        Next

        CAP.Close()
        CAP.Dispose()
        Me.Cursor = Cursors.Default

        ' The flag is cleared before the recursive call, so the reload skips this block and the
        ' recursion stops at one level. The reload shows whatever the pass changed.
        mCalOmplirDadesDefecte = False

        zOmplirGrid()

      End If

    Catch ex As Exception
      MsgBox(Me.Name & " zOmplirGrid" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  ''' <summary>
  ''' Each value is joined with "", so DBNull or Nothing compares as an empty string. Columns not
  ''' listed keep their default style.
  ''' </summary>
  Private Sub dgv1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv1.CellFormatting

    Try

      Select Case dgv1.Columns(e.ColumnIndex).Name

        ' "" shows white, "00" salmon, "11" green-yellow and "99" tan. Any other value keeps the
        ' default colour.
        Case "IvRSiiTramesa"

          If e.Value & "" = "" Then
            e.CellStyle.BackColor = Color.White
          End If
          If e.Value & "" = "00" Then
            e.CellStyle.BackColor = Color.Salmon
          End If
          If e.Value & "" = "11" Then
            e.CellStyle.BackColor = Color.GreenYellow
          End If
          If e.Value & "" = "99" Then
            e.CellStyle.BackColor = Color.Tan
          End If

        ' These fields show red when empty.
        Case "IvRDescripcióOperació", "IvRDataExpedicióFactura", "IvRClauRègimEspecial", "IvRDocument", "IvRTipusFactura", "IvRPaís", "IvRNif", "IvRDescripcióOperació"

          If e.Value & "" = "" Then
            e.CellStyle.BackColor = Color.Red
          End If

        Case "IvRTipusIdentificació"

          ' Red when the type is "02" while the country is ES and the NIF has exactly 9
          ' characters.
          If e.Value & "" = "02" And dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" = "ES" And Len(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "") = 9 Then
            e.CellStyle.BackColor = Color.Red
          End If

          ' Red when the type is empty and the country is not ES or the NIF length is not 9. For
          ' example, country FR with a 5-character NIF and no type shows red.
          If e.Value & "" = "" And (dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" <> "ES" Or Not (Len(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "") = 9)) Then
            e.CellStyle.BackColor = Color.Red
          End If

        Case "IvRTipusOperació"

          ' The operation type is required, and shown red when empty, only when the special-regime
          ' key is "02" or the country is ES and the NIF starts with an uppercase N.
          If dgv1.Rows(e.RowIndex).Cells("IvRClauRègimEspecial").Value & "" = "02" _
            Or (dgv1.Rows(e.RowIndex).Cells("IvRPaís").Value & "" = "ES" And Strings.Left(dgv1.Rows(e.RowIndex).Cells("IvRNif").Value & "", 1) = "N") Then
            If e.Value & "" = "" Then
              e.CellStyle.BackColor = Color.Red
            End If
          End If

      End Select

    Catch ex As Exception
      ' Reports the column being formatted, so the failing field can be identified.
      MsgBox(Me.Name & " dgv1_CellFormatting " & dgv1.Columns(e.ColumnIndex).Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  ''' <summary>
  ''' The four mark buttons pass the same codes the status colouring reads: processed "11", pending
  ''' "", refused "00" and not applicable "99".
  ''' </summary>
  Private Sub btnMarcarProcessat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarProcessat.Click
    zMarcar("11")
  End Sub

  Private Sub btnMarcarPendent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarPendent.Click
    zMarcar("")
  End Sub

  Private Sub btnMarcarRefusat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarcarRefusat.Click
    zMarcar("00")
  End Sub

  Private Sub btnMarcarNoAplicable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMarcarNoAplicable.Click
    zMarcar("99")
  End Sub

End Class
