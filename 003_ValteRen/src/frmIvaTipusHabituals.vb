' Form for editing the list of usual VAT rates, where each percentage can be flagged as repercutit
' (R) and/or suportat (S). Load restores the saved window geometry, translates texts and builds a
' four-column grid. It first lists the rates from TipusIva that have no expiry, then merges in the
' records read through LaActual's read-only connection, ticking their R/S flags. btnNou and
' btnEliminar change only the grid. btnSortir then writes the grid back: it creates the missing
' flagged records, deletes the stored ones no longer ticked, and closes the form.
#Region " ---------- IMPORTS ----------"
#End Region

#Region " ---------- OPTIONS ----------"
Option Explicit On
#End Region


Public Class frmIvaTipusHabituals

  ''' <summary>
  ''' Set True in Load and cleared by the first Activated event, so it is True only until the form
  ''' first becomes active.
  ''' </summary>
  Private mPrimeraActivació As Boolean

  Private Sub frmIvaTipusHabituals_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    If mPrimeraActivació Then mPrimeraActivació = False
  End Sub

  Private Sub frmIvaTipusHabituals_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      ' Stores position and size under Me.Name, which is the key Load passes to the FormSetting*
      ' functions to restore them next time.
      FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height) ' SESSIONS
    Catch Ex As Exception
      MsgBox(Me.Name & "_FormClosing" & fCR(1) & Ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub frmIvaTipusHabituals_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try

      mPrimeraActivació = True

      ' Top and Left get 10, 0 and three quarters of pbYmax/pbXmax as arguments; for example, if
      ' pbYmax is 800, the last argument for Top is 600.
      Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)              ' SESSIONS
      Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)            ' SESSIONS
      Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)   ' SESSIONS
      Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

      Me.Text = Trad(Me.Tag, Me.Text, False)

      For Each ctl In Me.Controls   'Cada control del formulari...
        ' Only direct children in Me.Controls are visited, and only those with a non-empty Tag get
        ' their text translated; controls nested inside containers are not reached by this loop.
        If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
      Next

      With dgv1
        .EnableHeadersVisualStyles = False
        .ColumnHeadersHeight = 18
        .ColumnHeadersVisible = True
        .RowTemplate.Height = 22
        ' New rows come only from btnNou, so the loops over dgv1.Rows never see a blank
        ' placeholder row whose cells would be Nothing.
        .AllowUserToAddRows = False
        .AllowUserToResizeRows = False
      End With

      Dim C1 As DataGridViewTextBoxColumn
      Dim C2B As DataGridViewCheckBoxColumn
      Dim C2E As DataGridViewTextBoxColumn
      Dim sSQL As String
      Dim daTipIVA As OleDb.OleDbDataAdapter
      Dim dtTipIVA As DataTable                                 ' contindrà les dades de el select
      Dim conConnexió As OleDb.OleDbConnection

      ' Carreguen les columnes
      C1 = New DataGridViewTextBoxColumn
      With C1
        ' These column names are the keys used everywhere else. Rows.Add fills the columns by
        ' position, in the order percent, Rep, Sup, observations, so adding columns or reordering
        ' them breaks every Rows.Add call.
        .Name = "TpIPercent"
        .HeaderText = "%"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Shows the percentage with two decimals, so 4 appears as 4.00.
        .DefaultCellStyle.Format = "0.00"
        .Width = 50
        .ReadOnly = False
      End With
      dgv1.Columns.Add(C1)                              ' Afegir-la al datagridview

      C2B = New DataGridViewCheckBoxColumn
      With C2B
        .Name = "Rep"
        .HeaderText = Trad(1058.511, "Iva Repercutit", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 70
        .ReadOnly = False
      End With
      dgv1.Columns.Add(C2B)                              ' Afegir-la al datagridview

      C2B = New DataGridViewCheckBoxColumn
      With C2B
        .Name = "Sup"
        .HeaderText = Trad(1058.512, "Iva Suportat", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        .Width = 70
        .ReadOnly = False
      End With
      dgv1.Columns.Add(C2B)                              ' Afegir-la al datagridview

      C2E = New DataGridViewTextBoxColumn
      With C2E
        .Name = "TpIObservacions"
        .HeaderText = Trad(82, "Observacions", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .DefaultCellStyle.Format = "0"
        .Width = 125
        ' Observations can't be edited; they come from the language description or stay empty.
        .ReadOnly = True
      End With
      dgv1.Columns.Add(C2E)                              ' Afegir-la al datagridview

      ' Carreguem el grid amb els tipus d'IVA vigents
      sSQL = "Select TipIvaPercent, TipIvaCaducitat, TipIvaDescripció"
      sSQL = sSQL & IIf(pbIdiomaActual = "CA", "CA", "ES")
      sSQL = sSQL & " as xTipIvaDescripció "  ' per carregar el primer valor de controls com ara combos.
      sSQL = sSQL & "From TipusIva Order by TipIvaPercent Desc"
      daTipIVA = New OleDb.OleDbDataAdapter(sSQL, GwMissatges.Conexió)
      dtTipIVA = New DataTable
      daTipIVA.Fill(dtTipIVA)

      Dim rowTip As DataRow
      For Each rowTip In dtTipIVA.Rows              'Carreguem les dades del select (rowIva) al grid
        ' Only rates whose TipIvaCaducitat, passed through NullToDataBuida, equals pbDataBuida are
        ' listed, with both flags unticked.
        If NullToDataBuida(rowTip("TipIvaCaducitat")) = pbDataBuida Then
          dgv1.Rows.Add(rowTip("TipIvaPercent"), False, False, rowTip("xTipIvaDescripció"))
        End If
      Next

      conConnexió = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly) ' Creem la connexió a la BD.
      conConnexió.Open()                                                ' Obrim la connexió
      Try

        sSQL = "Select * from TipusIva"
        daTipIVA = New OleDb.OleDbDataAdapter(sSQL, conConnexió)
        dtTipIVA = New DataTable
        daTipIVA.Fill(dtTipIVA)

        Dim RowAnt As Boolean
        For Each rowTip In dtTipIVA.Rows                  ' Del que hi ha a la base de dades (%), incorporar els que no hi són al grid
          RowAnt = False
          For Each GridRow As DataGridViewRow In dgv1.Rows   ' comprovem que no hi sigui ja...
            If GridRow.Cells("TpIPercent").Value = rowTip("TpIPercent") Then
              If rowTip("TpIRS") = "R" Then GridRow.Cells("Rep").Value = True
              If rowTip("TpIRS") = "S" Then GridRow.Cells("Sup").Value = True
              RowAnt = True
            End If
          Next
          If Not RowAnt Then
            dgv1.Rows.Add(rowTip("TpIPercent"), rowTip("TpIRS") = "R", rowTip("TpIRS") = "S", "")
          End If
        Next

        ' Disposal runs only if the loop completes; the connection is closed in Finally either
        ' way.
        dtTipIVA.Dispose()
        daTipIVA.Dispose()
      Finally
        conConnexió.Close()                                                ' Tanquem la connexió
        conConnexió.Dispose()
      End Try

      ' Column 0 is the percentage, so the highest rate is listed first.
      dgv1.Sort(dgv1.Columns.Item(0), System.ComponentModel.ListSortDirection.Descending)

    Catch ex As Exception
      MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
    End Try

  End Sub

  Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
    If Not IsNothing(dgv1.CurrentRow) Then
      ' Only the grid changes here; the matching database records are deleted in btnSortir_Click,
      ' when no ticked row matches them.
      dgv1.Rows.Remove(dgv1.CurrentRow)
    End If
  End Sub

  Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
    Dim Descripció As Single

    Try

      ' If the entered text can't be converted to Single, CSng throws and the catch below reports
      ' it, so no row is added.
      Descripció = CSng(PuntToComa(InputBox("Entreu el nou percetatge de tipus d'IVA", Text), True))

      Dim Col1 As Boolean = False
      For Each GridRow As DataGridViewRow In dgv1.Rows   ' comprovem que no hi sigui ja...
        If GridRow.Cells("TpIPercent").Value = Descripció Then Col1 = True
      Next

      ' A new rate starts with both flags ticked and an empty observation. An existing percentage
      ' is not duplicated, but it is still selected below.
      If Not Col1 Then dgv1.Rows.Add(Descripció, True, True, "")
      dgv1.Sort(dgv1.Columns.Item(0), System.ComponentModel.ListSortDirection.Descending)
      dgv1.Focus()
      For Each gridrow As DataGridViewRow In dgv1.Rows
        ' After sorting, the row with the entered percentage becomes the current cell, so the user
        ' sees where it landed.
        If gridrow.Cells("TpIPercent").Value = Descripció Then dgv1.CurrentCell = gridrow.Cells(0)
      Next

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub


  Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click

    Dim ObTipIvaHab As New clsGwIvaTipusHabitual                   ' Objecte tipus actual
    Dim sCelPercent As Single
    Dim nTpIId As Long

    ' This first pass only creates records. Pairs already stored (non-zero TpIId after
    ' Cercar_i_Carregar) are left untouched, and unticked flags are handled by the deletion pass
    ' below.
    For Each GridRow As DataGridViewRow In dgv1.Rows ' Per cada fila del grid ...
      sCelPercent = CSng(GridRow.Cells("TpIPercent").Value)
      If GridRow.Cells("Rep").Value = True Then                 ' tipus d'IVA repercutit
        ObTipIvaHab.Cercar_i_Carregar(LaActual, "R", sCelPercent, Nothing)
        ' A TpIId of 0 after the search is taken as "not stored". CrearNouRegistre returning 0
        ' means no record was made, so nothing is saved.
        If ObTipIvaHab.TpIId = 0 Then
          nTpIId = ObTipIvaHab.CrearNouRegistre(LaActual)
          If nTpIId <> 0 Then
            With ObTipIvaHab
              .TpIId = nTpIId
              .TpIRS = "R"
              .TpIPercent = sCelPercent
              ' Concatenating with "" turns a Nothing cell into an empty string before CStr.
              .TpIObservacions = CStr(GridRow.Cells("TpIObservacions").Value & "")
              .Desar(LaActual, Nothing)
            End With
          End If
        End If
      End If
      If GridRow.Cells("Sup").Value = True Then                 ' tipus d'IVA suportat
        ObTipIvaHab.Cercar_i_Carregar(LaActual, "S", sCelPercent, Nothing)
        If ObTipIvaHab.TpIId = 0 Then
          nTpIId = ObTipIvaHab.CrearNouRegistre(LaActual)
          If nTpIId <> 0 Then
            With ObTipIvaHab
              .TpIId = nTpIId
              .TpIRS = "S"
              .TpIPercent = sCelPercent
              .TpIObservacions = CStr(GridRow.Cells("TpIObservacions").Value & "")
              .Desar(LaActual, Nothing)
            End With
          End If
        End If
      End If
    Next

    ' ara carreguem el dtTipIVA per veure els que no estan en el grid i els esborrem
    Dim sSQL As String
    Dim daTipIVA As OleDb.OleDbDataAdapter
    Dim dtTipIVA As DataTable                                 ' contendrà les dades de el select
    Dim conConnexió As OleDb.OleDbConnection
    Dim Repe As Boolean ' true si el registre encara és al grid

    ' The records are read through the read-only connection; the deletions go through Eliminar
    ' with LaActual.
    conConnexió = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly) ' Creem la connexió a la BD.
    conConnexió.Open()                                                ' Obrim la connexió

    sSQL = "Select * from TipusIva"
    daTipIVA = New OleDb.OleDbDataAdapter(sSQL, conConnexió)
    dtTipIVA = New DataTable
    daTipIVA.Fill(dtTipIVA)

    For Each rowTip As DataRow In dtTipIVA.Rows   'Per cada registre de la base de dades
      Repe = False
      For Each ggridrow As DataGridViewRow In dgv1.Rows   'recorrem el grid
        ' A record survives only if some row has its percentage and the flag matching its TpIRS is
        ' ticked. For example, record 10/S with row 10 having Sup unticked, or with no row 10 at
        ' all, is deleted.
        If rowTip("TpIPercent") = ggridrow.Cells("TpIPercent").Value Then
          If (rowTip("TpIRS") = "R" And ggridrow.Cells("Rep").Value = True) _
          Or (rowTip("TpIRS") = "S" And ggridrow.Cells("Sup").Value = True) _
          Then Repe = True
        End If
      Next
      If Repe = False Then
        ObTipIvaHab.Buidar()
        ' The record is deleted by its TpIId from the query, not from data loaded into the object.
        ObTipIvaHab.Eliminar(LaActual, CLng(rowTip("TpIId")), Nothing)
      End If
    Next

    dtTipIVA.Dispose()
    daTipIVA.Dispose()
    conConnexió.Close()
    conConnexió.Dispose()

    ' Closing raises FormClosing, which saves the window geometry.
    Me.Close()

  End Sub


End Class
