' Splits the amount in mTotalDistribuir across grid rows, each combining a cost centre, a budget
' and a budget line with an amount and a percentage. The caller fills the public arrays and total
' before showing the form, and Load seeds one row per initial centre. Editing Import or Percent
' recomputes the other, and zTotalitzar refreshes mTotalPendent and the pending boxes. Quadrar
' puts the remainder on the current row. Accept validates every row against the database through
' xComprovacioFinalAssignaUpdate and appends the non-zero rows to pbCCDistribCentres; the
' double-click pickers share the mParId, mCenCodi and mPreId fields with the selection forms.
Imports System.Data.OleDb                       ' Access

Public Class frmPercentPressupostsDistrib

  ''' <summary>
  ''' ParId found by zTriaPressupost1 for the current row's ParCodi, or "" when the cell is empty;
  ''' TriaPressupostFiltrat passes it to the budget picker only when it is not empty.
  ''' </summary>
  Private mParId As String '
  ''' <summary>
  ''' Centre code confirmed in Centres by zTriaPressupost1, or ""; like mParId, it is handed to the
  ''' budget picker only when not empty.
  ''' </summary>
  Private mCenCodi As String '
  ''' <summary>
  ''' PreId of a budget, written by zTriaCodi1 for the partida picker and by
  ''' xComprovacioFinalAssignaUpdate, where it carries from one check to the next and from row to
  ''' row.
  ''' </summary>
  Private mPreId As String '
  Private mSelect As String '

  Public mNumAss As String ' S'emplena al formulari frmPercentPressupostsDistrib
  Public mCompteAss As String ' S'emplena al formulari frmPercentPressupostsDistrib
  ''' <summary>
  ''' Amount to split; each percentage is Import / mTotalDistribuir * 100, and when it is zero the
  ''' percentages stay at 0.
  ''' </summary>
  Public mTotalDistribuir As Double
  ''' <summary>
  ''' Parallel arrays read by index in Load, so every array must have at least as many elements as
  ''' mCenCodiInicial.
  ''' </summary>
  Public mCenCodiInicial() As String
  Public mCenDescripcióInicial() As String
  Public mPreCodiInicial() As String
  Public mPreDescripcióInicial() As String
  Public mParCodiInicial() As String
  Public mParDescripcióInicial() As String
  ''' <summary>
  ''' mTotalDistribuir minus the sum of the numeric Import cells, rounded to two decimals; only
  ''' zTotalitzar and btnQuadrar_Click recompute it, and Accept refuses any value other than zero.
  ''' </summary>
  Public mTotalPendent As Double = 0

  ''' <summary>
  ''' Stores position and size under the form name so that Me_Load can restore them on the next
  ''' opening.
  ''' </summary>
  Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Try

      FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim fila As Integer
    Dim n As Object
    Try

      ' Geometry saved by Me_FormClosing is read back, with limits taken from the size of
      ' pbfrmMenúGeneral.
      Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
      Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
      Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
      Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

      Me.Text = Trad("Assignació de Percentatge{ES}Asignación de Porcentaje", "", False)

      'Traducció
      For Each n In Me.Controls
        ' Controls are late-bound through an Object variable; only those with a non-empty Tag are
        ' translated, using the tag as key and the current text as the second argument.
        If n.tag <> "" Then
          n.text = Trad(n.tag, n.text, False)
        End If
      Next

      '
      With dgv1
        ' The eight columns are built here in this order; btnQuadrar_Click addresses Cells(6) by
        ' index, so Import must stay the seventh column.
        .ColumnCount = 8
        .EnableHeadersVisualStyles = False
        .ColumnHeadersHeight = 18
        .ColumnHeadersVisible = True
        .RowTemplate.Height = 18
      End With
      '
      '
      With Me.dgv1.Columns(0)
        .Name = "CenCodi"
        .HeaderText = Trad(13, "C.Cost", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With
      '
      With Me.dgv1.Columns(1)
        .Name = "CenDescripció"
        .HeaderText = Trad(10, "Descripció", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        ' Only the three code columns, Import and Percent are editable; description columns are
        ' filled by lookups in dgv1_CellValidated and the pickers.
        .ReadOnly = True
      End With
      '
      With Me.dgv1.Columns(2)                                     'Pressupost
        .Name = "PreCodi"
        .HeaderText = Trad("Pressupost{ES}Presupuesto", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With
      '
      With Me.dgv1.Columns(3)
        .Name = "PreDesc"
        .HeaderText = Trad("Descripció{ES}Descripción", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        .ReadOnly = True
      End With
      '
      With Me.dgv1.Columns(4)                                     'Partida
        .Name = "ParCodi"
        .HeaderText = Trad("Partida", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With
      '
      With Me.dgv1.Columns(5)
        .Name = "ParDesc"
        .HeaderText = Trad("Descripció{ES}Descripción", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        .ReadOnly = True
      End With
      '
      With Me.dgv1.Columns(6)
        .Name = "Import"
        .HeaderText = Trad("Import{ES}Importe", "", False)
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The format only affects display; the cell value stays numeric for the totals.
        .DefaultCellStyle.Format = "#,0.00"
        .Width = 100
        .ReadOnly = False
      End With
      '
      With Me.dgv1.Columns(7)
        .Name = "Percent"
        .HeaderText = "%"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Format = "0.00"
        .Width = 65
        .ReadOnly = False
      End With
      '

      '1era Distribucio

      Dim x As String
      ' x only drives the number of iterations; fila (0 by default) indexes all six arrays, so a
      ' shorter array throws inside Rows.Add and the catch reports it with the grid half filled.
      For Each x In mCenCodiInicial
        ' The first initial row starts with the whole mTotalDistribuir and 100.00, the others with
        ' 0, so nothing is pending and the pending boxes below are set to zero directly. They are
        ' only recomputed once a cell is validated, a row is removed or Quadrar is pressed.
        dgv1.Rows.Add(mCenCodiInicial(fila), mCenDescripcióInicial(fila), mPreCodiInicial(fila), mPreDescripcióInicial(fila), mParCodiInicial(fila), mParDescripcióInicial(fila), IIf(fila = 0, mTotalDistribuir, 0), Format(IIf(fila = 0, 100, 0), "#,0.00"))

        fila = fila + 1

      Next


      'Camps import i percentatge segons mTotalDistribuir
      txtTotalDistribuir.Text = Format(mTotalDistribuir, "#,0.00")
      txtFaltaImp.Text = Format(0, "#,0.00")
      txtFaltaPerc.Text = Format(0, "#,0.00")


    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Nothing is handed on unless validation passes, the split balances and no used centre is
  ''' blocked; the form closes only on success.
  ''' </summary>
  Private Sub BtnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click


    Try

      Dim mImport As Double
      Dim mCodiCentre As String
      Dim mDistribPercent As New clsGwCentreCost
      Dim mPreCodi As String
      Dim mParCodi As String
      Dim mFiles As New List(Of Object())


      ' The validation opens its own connection and shows its own message, so a False result just
      ' leaves the form open for correction.
      If xComprovacioFinalAssignaUpdate() = True Then

        'Comprovar que falta per repartir != 0
        If mTotalPendent <> 0 Then
          ' mTotalPendent reflects the last zTotalitzar or Quadrar run, so a balanced grid is
          ' required here in two-decimal terms.
          MsgBox(Trad("Import desquadrat{ES}Importe descuadrado", "", False), vbExclamation)
          Exit Sub
        End If

        ' Rows whose Import is zero are skipped, so they are neither returned nor checked for a
        ' blocked centre.
        For Each row As DataGridViewRow In dgv1.Rows
          mImport = row.Cells("Import").Value
          If mImport <> 0 Then
            mCodiCentre = row.Cells("CenCodi").Value
            ' Loads the centre's record so that its blocked flag can be checked before any row is
            ' accepted.
            mDistribPercent.Carregar(LaActual, mCodiCentre, Nothing)
            mPreCodi = row.Cells("PreCodi").Value
            mParCodi = row.Cells("ParCodi").Value

            If mDistribPercent.CenBloquejat = True Then
              MsgBox(mCodiCentre & fCR(2) & Trad("Centre de cost bloquejat{ES}Centro de coste bloqueado", "", False), vbExclamation)
              Exit Sub
            End If

            ' Each entry holds centre code, budget code, budget line code and amount, in that
            ' order.
            mFiles.Add({mCodiCentre, mPreCodi, mParCodi, mImport})

          End If
        Next

        ' Rows are collected first and added afterwards, so a blocked centre on a later row aborts
        ' before anything reaches pbCCDistribCentres.
        For Each mFila As Object() In mFiles
          pbCCDistribCentres.Add(mFila)
        Next

        Me.Close()
      End If

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Puts the remaining balance on the current row. Example: total 1,000.00 and other rows with
  ''' 300.00 and 250.50 give the current row 449.50 and 44.95 %.
  ''' </summary>
  Private Sub btnQuadrar_Click(sender As Object, e As EventArgs) Handles btnQuadrar.Click

    Try

      Dim mAuxImport As Double
      Dim mAuxPercent As Double

      mTotalPendent = mTotalDistribuir

      ' The current row is zeroed first so that its old amount is not subtracted from the balance
      ' it is about to receive.
      If IsNumeric(dgv1.CurrentRow.Cells("Import").Value) Then    '6-Import
        dgv1.CurrentRow.Cells("Import").Value = 0
      End If
      'Totalitza
      For Each row As DataGridViewRow In dgv1.Rows
        mAuxImport = row.Cells("Import").Value

        If IsNumeric(row.Cells("Import").Value) Then    '6-Import
          mTotalPendent = Math.Round(mTotalPendent - mAuxImport, 2)
        End If
      Next

      dgv1.CurrentRow.Cells("Import").Value = mTotalPendent

      ' With a zero total the percentage stays at 0 instead of dividing by zero.
      If mTotalDistribuir <> 0 Then
        mAuxPercent = Math.Round((mTotalPendent / mTotalDistribuir) * 100, 2)
      End If
      dgv1.CurrentRow.Cells("Percent").Value = mAuxPercent

      ' Focus moves to the Import cell (index 6), and zTotalitzar then shows 0.00 pending.
      dgv1.CurrentCell = dgv1.CurrentRow.Cells(6)
      zTotalitzar()

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Three handlers are attached to CellDoubleClick, and each acts only for its own column name, so
  ''' one double-click runs at most one picker.
  ''' </summary>
  Private Sub dgv1_CellDoubleClick1(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

    Try

      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then
        Dim mPressupost As New clsGwCompte
        zTriaPressupost1()               'Double click a la cel·la i crida la funció de triar Pressupost
        ' Commits any edit still open in the grid after the picker has written to the row.
        dgv1.EndEdit()

      End If

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  Private Sub dgv1_CellDoubleClick2(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

    Try

      If dgv1.Columns(e.ColumnIndex).Name = "ParCodi" Then
        Dim mCodi As New clsGwCompte
        zTriaCodi1()                   'Double click a la cel·la i crida la funció de triar Codi
        dgv1.EndEdit()

      End If

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick

    Try

      If dgv1.Columns(e.ColumnIndex).Name = "CenCodi" Then
        Dim mComptes As New clsGwCompte
        Dim mCodiOri As String
        Dim mCodi As String

        ' A DBNull cell is passed to TriaCentre as "" so the picker always receives a string.
        mCodiOri = IIf(IsDBNull(dgv1.CurrentRow.Cells("CenCodi").Value) = True, "", dgv1.CurrentRow.Cells("CenCodi").Value)
        mCodi = TriaCentre(mCodiOri)

        ' An empty result leaves the row unchanged; otherwise the description is taken from
        ' pbTriatCentreDescripció right after TriaCentre returns.
        If mCodi <> "" Then
          dgv1.CurrentRow.Cells("CenCodi").Value = mCodi                  '0 - CenCodi
          dgv1.CurrentRow.Cells("CenDescripció").Value = pbTriatCentreDescripció                          '1 - Descripcio
        End If
        dgv1.EndEdit()
      End If

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Runs when the user leaves a cell, and branches by column name to keep amount and percentage
  ''' consistent and refresh descriptions.
  ''' </summary>
  Private Sub dgv1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellValidated

    Dim mAuxImport As Double
    Dim mAuxPercent As Double

    Try

      'Si s'ha modificat l'import de la mDistribució 
      If dgv1.Columns(e.ColumnIndex).Name = "Import" Then
        ' The raw value goes through PuntToComa before the numeric test, so the text is converted
        ' before IsNumeric judges it.
        dgv1.CurrentRow.Cells("Import").Value = PuntToComa(dgv1.CurrentRow.Cells("Import").Value, True) '6-Import
        If IsNumeric(dgv1.CurrentRow.Cells("Import").Value) Then '6-Import
          mAuxImport = dgv1.CurrentRow.Cells("Import").Value '6-Import
          dgv1.CurrentRow.Cells("Import").Value = Math.Round(mAuxImport, 2) '6-Import
          If mTotalDistribuir <> 0 Then
            ' Example: total 1,000.00 and 333.333 typed give Import 333.33 and Percent 33.33.
            mAuxPercent = Math.Round((mAuxImport / mTotalDistribuir) * 100, 2)
          End If
          dgv1.CurrentRow.Cells("Percent").Value = mAuxPercent '7-Percent
        Else
          ' Non-numeric input resets both cells to 0 instead of leaving text in a numeric column.
          dgv1.CurrentRow.Cells("Import").Value = 0 '6-Import
          dgv1.CurrentRow.Cells("Percent").Value = 0 '7-Percent
        End If
        'Totalother
        zTotalitzar()
      End If

      'Si s'ha modificat el percentatge de la mDistribució                      
      If dgv1.Columns(e.ColumnIndex).Name = "Percent" Then
        dgv1.CurrentRow.Cells("Percent").Value = PuntToComa(dgv1.CurrentRow.Cells("Percent").Value, True) '7-Percent
        If IsNumeric(dgv1.CurrentRow.Cells("Percent").Value) Then '7-Percent
          mAuxPercent = dgv1.CurrentRow.Cells("Percent").Value '7-Percent
          dgv1.CurrentRow.Cells("Percent").Value = Math.Round(mAuxPercent, 2) '7-Percent
          ' The amount is taken from the percentage as typed. Example: total 1,000.00 and 12.5 %
          ' give 125.00.
          mAuxImport = Math.Round(mTotalDistribuir * mAuxPercent / 100, 2)
          dgv1.CurrentRow.Cells("Import").Value = mAuxImport '6-Import
        Else
          dgv1.CurrentRow.Cells("Import").Value = 0 '6-Import
          dgv1.CurrentRow.Cells("Percent").Value = 0 '7-Percent
        End If
        'Totalother
        zTotalitzar()
      End If

      'Update de la descripció del centre
      If dgv1.Columns(e.ColumnIndex).Name = "CenCodi" Then
        ' The centre description is reloaded by code through clsGwCentreCost whenever the CenCodi
        ' cell is left.
        Dim mCentres As New clsGwCentreCost

        'Select de la descripció del centre i update del mateix en el grid
        mCentres.Carregar(LaActual, dgv1.CurrentRow.Cells("CenCodi").Value, Nothing)
        dgv1.CurrentRow.Cells("CenDescripció").Value = mCentres.CenDescripció

      End If

      '
      'Update de la descripció del compte - Pressupost
      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then
        ' Looks up PreDesc for the current row's budget code, or "" when the cell is empty.
        dgv1.CurrentRow.Cells("PreDesc").Value = xExtreureDescPressupost()
      End If
      '
      'Update de la descripció del compte - Partida
      If dgv1.Columns(e.ColumnIndex).Name = "ParCodi" Then
        dgv1.CurrentRow.Cells("ParDesc").Value = xExtreureDescPartida()
      End If
      '
      'Select de la descripció del centre i update del mateix en el grid   04/08/2021
      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then
        ' Leaving the budget cell also refreshes the centre description, using the same load as
        ' the CenCodi branch.
        Dim mCentres As New clsGwCentreCost
        mCentres.Carregar(LaActual, dgv1.CurrentRow.Cells("CenCodi").Value, Nothing)
        dgv1.CurrentRow.Cells("CenDescripció").Value = mCentres.CenDescripció
      End If
      '
      '

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Deleting rows changes the sum, so the pending amount and its colours are recomputed.
  ''' </summary>
  Private Sub dgv1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgv1.RowsRemoved

    zTotalitzar()

  End Sub
  ''' <summary>
  ''' Resolves the row's partida and centre into mParId and mCenCodi so the budget picker can
  ''' filter, then writes the chosen budget code and its description back into the row.
  ''' </summary>
  Private Sub zTriaPressupost1()

    Dim mCadena As String
    Dim mComm As OleDbCommand
    Dim mSqlSelect As String
    Dim mCompte As String
    Dim mPressupost As String
    Dim mParCodi As String
    Dim mCodiCentre As String

    Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
    cn.Open()
    '
    'Id del Codi
    If dgv1.CurrentRow.Cells("ParCodi").Value <> "" Then
      mParCodi = dgv1.CurrentRow.Cells("ParCodi").Value            '4-Codi
      mSqlSelect = "Select ParId from Partides where ParCodi Like ?"
      mComm = New OleDbCommand(mSqlSelect, cn)
      mComm.Parameters.AddWithValue("?", mParCodi)
      mParId = mComm.ExecuteScalar
    Else
      mParId = ""
    End If
    '
    'Id del Centre
    If dgv1.CurrentRow.Cells("CenCodi").Value <> "" Then
      mCodiCentre = dgv1.CurrentRow.Cells("CenCodi").Value            '0-Codi
      mSqlSelect = "Select CenCodi from Centres where CenCodi Like ?"
      mComm = New OleDbCommand(mSqlSelect, cn)
      mComm.Parameters.AddWithValue("?", mCodiCentre)
      mCenCodi = mComm.ExecuteScalar
    Else
      mCenCodi = ""
    End If
    '
    mPressupost = TriaPressupostFiltrat(dgv1.CurrentRow.Cells("PreCodi").Value)           ' 2-PreCodi
    '
    mSqlSelect = "Select PreDesc from Pressupost where PreCodi like ?"
    mComm = New OleDbCommand(mSqlSelect, cn)
    mComm.Parameters.AddWithValue("?", mPressupost)
    mCompte = mComm.ExecuteScalar
    cn.Close()
    cn.Dispose()
    ' The row is only overwritten when a budget was returned; the connection is already closed by
    ' then.
    If mPressupost <> "" Then
      dgv1.CurrentRow.Cells("PreCodi").Value = mPressupost             '2-PreCodi
      dgv1.CurrentRow.Cells("PreDesc").Value = mCompte                 '3-PreDesc
    End If
    '
  End Sub
  ''' <summary>
  ''' Counterpart of zTriaPressupost1 for the partida: resolves the row's budget into mPreId for
  ''' frmSeleccionaPartides, then writes the chosen code and its ParDesc into the row.
  ''' </summary>
  Private Sub zTriaCodi1()

    Dim mCadena As String
    Dim mComm As OleDbCommand
    Dim mSqlSelect As String
    Dim mPressupost As String
    Dim mCodi As String
    Dim mPressDesc As String
    '
    Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
    cn.Open()
    '
    'Id del Pressupost
    If dgv1.CurrentRow.Cells("PreCodi").Value <> "" Then
      mPressupost = dgv1.CurrentRow.Cells("PreCodi").Value            '2-Pressupost
      mSqlSelect = "Select PreId from Pressupost where PreCodi Like ?"
      mComm = New OleDbCommand(mSqlSelect, cn)
      mComm.Parameters.AddWithValue("?", mPressupost)
      mPreId = mComm.ExecuteScalar
    Else
      mPreId = ""
    End If
    '
    mCodi = TriaCodiPressupost(dgv1.CurrentRow.Cells("ParCodi").Value)           '4-Codi
    '
    mSqlSelect = "Select ParDesc from Partides where ParCodi like ?"
    mComm = New OleDbCommand(mSqlSelect, cn)
    mComm.Parameters.AddWithValue("?", mCodi)
    mPressDesc = mComm.ExecuteScalar    ' '5-Descripcio
    cn.Close()
    cn.Dispose()
    ' Both cells change only when a code came back, so cancelling keeps the row as it was.
    If mCodi <> "" Then
      dgv1.CurrentRow.Cells("ParCodi").Value = mCodi            '4-Codi
      dgv1.CurrentRow.Cells("ParDesc").Value = mPressDesc       '5-Descripcio
    End If
    '
    'Cridem la funcio de triar Codi
    If mCodi <> "" Then
      dgv1.CurrentRow.Cells("ParCodi").Value = mCodi            '4-Codi
    End If
    '
  End Sub
  ''' <summary>
  ''' Exchanges codes with the selection form through the shared pbTriat: it is seeded with xCodi,
  ''' and after the modal dialog closes it is read back, with &amp; "" turning Nothing into "".
  ''' </summary>
  Public Function TriaPressupostFiltrat(ByVal xCodi As String) As String
    'Codi = codi inicial dins del formulari       
    'Crear formulari seleccio Relacio pressupostos 1ºcopia
    'Dins el formulari diferenciar cridada a formulari amb filtre (previament es caldra filtrar una capçalera de pressupost per la partida, o no)

    pbTriat = xCodi
    Dim frmSeleccio As New frmSeleccionaPressupost
    ' Each filter is set on the picker only when it holds a value.
    If mParId <> "" Then
      frmSeleccio.mParId = mParId
    End If
    If mCenCodi <> "" Then
      frmSeleccio.mCenCodi = mCenCodi
    End If
    frmSeleccio.ShowDialog()

    Return pbTriat & ""

  End Function
  ''' <summary>
  ''' Same exchange through pbTriat as TriaPressupostFiltrat, but mPreId is passed to
  ''' frmSeleccionaPartides even when it is empty.
  ''' </summary>
  Public Function TriaCodiPressupost(ByVal xCodi As String) As String

    pbTriat = xCodi
    Dim frmSeleccio As New frmSeleccionaPartides
    frmSeleccio.mPreId = mPreId
    frmSeleccio.ShowDialog()

    Return pbTriat & ""

  End Function
  ''' <summary>
  ''' Recomputes mTotalPendent and the pending boxes. Example: total 500.00 and rows with 200.00 and
  ''' 250.00 give 50.00 and 10.00 %, both shown in red.
  ''' </summary>
  Private Sub zTotalitzar()
    '
    Dim mAuxImport As Double
    Dim mAuxPercent As Double
    Dim mPercentatge As Double
    '
    Try

      mTotalPendent = mTotalDistribuir

      mPercentatge = 0
      mAuxPercent = 0
      '
      For Each row As DataGridViewRow In dgv1.Rows
        mAuxPercent = row.Cells("Import").Value

        If IsNumeric(row.Cells("Import").Value) Then    '6-Import
          ' Rounding each step to two decimals stops small Double residues from keeping the
          ' balance away from zero, which would block Accept.
          mTotalPendent = Math.Round(mTotalPendent - mAuxPercent, 2)
        End If
      Next
      '
      If mTotalDistribuir <> 0 Then
        mPercentatge = Math.Round((mTotalPendent / mTotalDistribuir) * 100, 2)
      End If

      txtFaltaImp.Text = Format(mTotalPendent, "#,0.00")
      ' At zero the boxes take txtTotalDistribuir's background; any other value, negative
      ' included, turns them red.
      txtFaltaImp.BackColor = IIf(mTotalPendent = 0, txtTotalDistribuir.BackColor, Color.Red)

      txtFaltaPerc.Text = Format(mPercentatge, "0.00")
      txtFaltaPerc.BackColor = IIf(mPercentatge = 0, txtTotalDistribuir.BackColor, Color.Red)

    Catch ex As Exception

      MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, vbExclamation)

    End Try

  End Sub
  ''' <summary>
  ''' Checks each row against the database in fixed cases; the first failing check shows a message
  ''' and jumps to Sortir with the result still False.
  ''' </summary>
  Private Function xComprovacioFinalAssignaUpdate() As Boolean

    Dim mCentre As String
    Dim mPressupost, mPartida As String
    Dim mSQLQuery As String
    Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
    cn.Open()

    Dim mCodi, mPreCodi, mParCodi As String
    Dim mComm As OleDbCommand
    Dim mAux As String

    ' Preset to False so that every GoTo Sortir returns a rejection.
    xComprovacioFinalAssignaUpdate = False

    For Each row As DataGridViewRow In dgv1.Rows

      ' When a budget code is present it must exist, and its PreId is stored in mPreId for the
      ' later cases of the same row.
      If row.Cells("PreCodi").Value <> "" And Not IsDBNull(row.Cells("PreCodi").Value) Then
        'Pressupost existeix
        mSQLQuery = "Select PreCodi FROM Pressupost Where PreCodi = ?"
        mComm = New OleDbCommand(mSQLQuery, cn)
        mComm.Parameters.AddWithValue("?", row.Cells("PreCodi").Value & "")
        mPressupost = mComm.ExecuteScalar
        If mPressupost = "" Then
          MsgBox(Trad("El Pressupost " & row.Cells("PreCodi").Value & " no esxisteix{ES}El Presupuesto " & row.Cells("PreCodi").Value & " no existe", "", False), vbExclamation)
          GoTo Sortir
        ElseIf mPressupost <> "" Then
          'Exists is found so do something
          mSQLQuery = "Select PreId from Pressupost where PreCodi Like ?"
          mComm = New OleDbCommand(mSQLQuery, cn)
          mComm.Parameters.AddWithValue("?", row.Cells("PreCodi").Value & "")
          mPreId = mComm.ExecuteScalar
        End If
      End If
      '
      'Cas 1 - No partida
      If (row.Cells("ParCodi").Value <> "" And row.Cells("PreCodi").Value = "") Or IsDBNull(row.Cells("PreCodi").Value) Then

        ' Replaces the shared connection with a new one; that one is closed at Sortir.
        If row.Cells("PreCodi").Value = "" Or IsDBNull(row.Cells("PreCodi").Value) Then
          'No l'ha informat
          cn.Dispose()
          cn = New OleDbConnection(LaActual.CadenaConnexió)
          cn.Open()
          'Comprovem si existeix la partida
          mSQLQuery = "Select ParCodi FROM Partides Where ParCodi = ?"
          mComm = New OleDbCommand(mSQLQuery, cn)
          mComm.Parameters.AddWithValue("?", row.Cells("ParCodi").Value & "")
          mParCodi = mComm.ExecuteScalar
          ' A partida without a budget is rejected either way; only the message differs depending
          ' on whether the partida exists.
          If mParCodi = "" Then
            MsgBox(Trad("La Partida no esxisteix.{ES}La Partida no existe.", "", False), vbExclamation)
            GoTo Sortir
          Else
            'Exists is found so do something
            MsgBox(Trad("No es permet assignar una Partida sense cap Pressupost.{ES}No se permite asignar una Partida sin ningún Presupuesto.", "", False), vbExclamation)
            GoTo Sortir
          End If

        End If
      End If
      '
      'Cas 2 -  No codi
      If (row.Cells("PreCodi").Value <> "" And row.Cells("ParCodi").Value = "") Or IsDBNull(row.Cells("ParCodi").Value) Then

        ' The PreId lookup is repeated only when the centre is empty; an empty mPressupost here
        ' shows the missing-budget message.
        If row.Cells("CenCodi").Value = "" Or IsDBNull(row.Cells("CenCodi").Value) Then
          If mPressupost <> "" Then
            mSQLQuery = "Select PreId from Pressupost where PreCodi Like ?"
            mComm = New OleDbCommand(mSQLQuery, cn)
            mComm.Parameters.AddWithValue("?", row.Cells("PreCodi").Value & "")
            mPreId = mComm.ExecuteScalar
          Else
            MsgBox(Trad("El Pressupost" & row.Cells("PreCodi").Value & "no existeix.{ES}El Presupuesto" & row.Cells("PreCodi").Value & "no existe.", "", False), vbExclamation)
            mPreId = ""
            GoTo Sortir
          End If
        End If
      End If
      '
      'Cas 3
      If (row.Cells("ParCodi").Value <> "" And row.Cells("PreCodi").Value <> "" And row.Cells("CenCodi").Value = "") Or IsDBNull(row.Cells("CenCodi").Value) Then

        If mPreId <> "" Then

          ' mPreId is concatenated into the SQL text to restrict the lookup to that budget's lines
          ' through PressupostPartides.
          mSQLQuery = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like ? And pp.PrePPreId = " & mPreId
          mComm = New OleDbCommand(mSQLQuery, cn)
          mComm.Parameters.AddWithValue("?", row.Cells("ParCodi").Value & "")
          mPartida = mComm.ExecuteScalar
          If mPartida = "" Then
            MsgBox(Trad("La Partida " & row.Cells("ParCodi").Value & " no existeix en el pressupost " & row.Cells("PreCodi").Value & "{ES}La Partida " & row.Cells("ParCodi").Value & " no existe en el presupuesto " & row.Cells("PreCodi").Value, "", False), vbExclamation)
            GoTo Sortir
          End If

          '
          'Tot correcte                      
        End If

      End If
      '
      'Cas 4 - No centre
      If (row.Cells("ParCodi").Value = "" And row.Cells("PreCodi").Value <> "") Or IsDBNull(row.Cells("ParCodi").Value) Then
        ' A centre given with a budget must exist in Centres and then appear in PressupostCentres
        ' for the budget held in mPreId.
        If row.Cells("CenCodi").Value <> "" Then

          mSQLQuery = "Select CenCodi FROM Centres Where CenCodi = ?"
          mComm = New OleDbCommand(mSQLQuery, cn)
          mComm.Parameters.AddWithValue("?", row.Cells("CenCodi").Value & "")
          mCentre = mComm.ExecuteScalar

          If mCentre = "" Then
            MsgBox(Trad("El Centre " & row.Cells("CenCodi").Value & " no esxisteix{ES}El Centro " & row.Cells("CenCodi").Value & " no existe", "", False), vbExclamation)
            GoTo Sortir
          Else
            mSQLQuery = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = " & mPreId
            mComm = New OleDbCommand(mSQLQuery, cn)
            mComm.Parameters.AddWithValue("?", row.Cells("CenCodi").Value & "")
            mCentre = mComm.ExecuteScalar

            If mCentre = "" Then
              MsgBox(Trad("El Centre " & row.Cells("CenCodi").Value & " no existeix en el pressupost " & row.Cells("PreCodi").Value & "{ES}El Centro " & row.Cells("CenCodi").Value & " no existe en el presupuesto " & row.Cells("PreCodi").Value, "", False), vbExclamation)
              GoTo Sortir
            End If
          End If
        End If
      End If
      '
      'Cas 5 - Error sense pressupost (i amb partida i centre)
      If (row.Cells("ParCodi").Value <> "" And row.Cells("PreCodi").Value = "") Or (IsDBNull(row.Cells("PreCodi").Value) And dgv1.CurrentRow.Cells("CenCodi").Value <> "") Then

        'En cas afirmatiu comprobe que la partida existeix al centre
        mSQLQuery = "Select ParCodi FROM Partides Where ParCodi = ?"
        ' As in the first partida case, a partida without a budget is refused even when the
        ' partida exists.
        mComm = New OleDbCommand(mSQLQuery, cn)
        mComm.Parameters.AddWithValue("?", row.Cells("ParCodi").Value & "")
        mParCodi = mComm.ExecuteScalar
        If mParCodi = "" Then
          MsgBox(Trad("La Partida " & row.Cells("ParCodi").Value & " no existeix{ES}La Partida " & row.Cells("ParCodi").Value & " no existe", "", False), vbExclamation)
          GoTo Sortir
        Else
          'Exists is found so do something
          MsgBox(Trad("No es permet assignar una partida sense cap pressupost.{ES}No se permite asignar una partida sin ningún presupuesto.", "", False), vbExclamation)
          GoTo Sortir
        End If
      End If
      '
      'Cas 6 - Amb partida, pressupost i centre
      If (row.Cells("ParCodi").Value <> "" And row.Cells("PreCodi").Value <> "" And row.Cells("CenCodi").Value <> "") Then
        'Update de la descripció del compte - Partida
        'En cas afirmatiu comprobe que la partida existeix al centre
        mSQLQuery = "Select ParCodi FROM Partides Where ParCodi = ?"
        ' With all three codes filled, four checks run in order: the partida exists, the centre
        ' exists, the centre belongs to the budget, and the partida belongs to the budget.
        mComm = New OleDbCommand(mSQLQuery, cn)
        mComm.Parameters.AddWithValue("?", row.Cells("ParCodi").Value & "")
        mParCodi = mComm.ExecuteScalar

        If mParCodi = "" Then
          MsgBox(Trad("La Partida " & row.Cells("ParCodi").Value & " no existeix.{ES}La Partida " & row.Cells("ParCodi").Value & " no existe.", "", False), vbExclamation)
          GoTo Sortir
        End If
        '
        'Update de la descripció del compte - Centre
        mSQLQuery = "Select CenCodi FROM Centres Where CenCodi = ?"
        mComm = New OleDbCommand(mSQLQuery, cn)
        mComm.Parameters.AddWithValue("?", row.Cells("CenCodi").Value & "")
        mCentre = mComm.ExecuteScalar

        If mCentre = "" Then
          MsgBox(Trad("El Centre " & row.Cells("CenCodi").Value & " no existeix.{ES}El Centro " & row.Cells("CenCodi").Value & " no existe.", "", False), vbExclamation)
          GoTo Sortir
        End If

        mSQLQuery = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = " & mPreId
        mComm = New OleDbCommand(mSQLQuery, cn)
        mComm.Parameters.AddWithValue("?", row.Cells("CenCodi").Value & "")
        mAux = mComm.ExecuteScalar
        If mAux = "" Then
          MsgBox(Trad("El Centre " & row.Cells("CenCodi").Value & " no existeix en el pressupost " & row.Cells("PreCodi").Value & "{ES}El Centro " & row.Cells("CenCodi").Value & " no existe en el presupuesto " & row.Cells("PreCodi").Value, "", False), vbExclamation)
          GoTo Sortir

        End If
        '

        If mPreId <> "" Then
          mSQLQuery = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like ? And pp.PrePPreId = " & mPreId
          mComm = New OleDbCommand(mSQLQuery, cn)
          mComm.Parameters.AddWithValue("?", row.Cells("ParCodi").Value & "")
          mPartida = mComm.ExecuteScalar
          '
          If mPartida = "" Then
            MsgBox(Trad("La partida " & row.Cells("ParCodi").Value & " no existeix en el pressupost " & row.Cells("PreCodi").Value & "{ES}La partida " & row.Cells("ParCodi").Value & " no existe en el presupuesto " & row.Cells("PreCodi").Value, "", False), vbExclamation)
            GoTo Sortir
          End If

        End If

      End If

    Next

    ' Reached only when every row has passed every check.
    xComprovacioFinalAssignaUpdate = True

' Both success and failure paths end here, so the connection is closed and disposed exactly once.
Sortir:
    cn.Close()
    cn.Dispose()
  End Function
  ''' <summary>
  ''' Returns the description of the current row's budget by exact code match, unlike the Like
  ''' lookups in the pickers; an empty code returns "" without a query.
  ''' </summary>
  Public Function xExtreureDescPressupost() As String

    Dim mCadena As String
    Dim mComm As OleDbCommand
    Dim mSqlSelect As String

    Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
    cn.Open()

    If dgv1.CurrentRow.Cells("PreCodi").Value <> "" Then
      mSqlSelect = "Select PreDesc from Pressupost where PreCodi = ?" '2-PreCodi
      mComm = New OleDbCommand(mSqlSelect, cn)
      mComm.Parameters.AddWithValue("?", CStr(dgv1.CurrentRow.Cells("PreCodi").Value))
      xExtreureDescPressupost = mComm.ExecuteScalar
    Else
      xExtreureDescPressupost = ""
    End If

    cn.Close()
    cn.Dispose()

    Return xExtreureDescPressupost

  End Function
  ''' <summary>
  ''' Same pattern as xExtreureDescPressupost for the partida description, looked up by exact
  ''' ParCodi.
  ''' </summary>
  Public Function xExtreureDescPartida() As String

    Dim mCadena As String
    Dim mComm As OleDbCommand
    Dim mSqlSelect As String

    Dim cn As New OleDbConnection(LaActual.CadenaConnexió)
    cn.Open()

    'Partides   '
    If dgv1.CurrentRow.Cells("ParCodi").Value <> "" Then
      mSqlSelect = "Select ParDesc from Partides where ParCodi = ?"   '4-Codi
      mComm = New OleDbCommand(mSqlSelect, cn)
      mComm.Parameters.AddWithValue("?", CStr(dgv1.CurrentRow.Cells("ParCodi").Value))
      xExtreureDescPartida = mComm.ExecuteScalar
    Else
      xExtreureDescPartida = ""
    End If

    cn.Close()
    cn.Dispose()

    Return xExtreureDescPartida
  End Function
End Class
