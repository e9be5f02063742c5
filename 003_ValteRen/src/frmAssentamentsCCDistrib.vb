''' <summary>
''' Lets the user split one amount, mTotalDistribuir, across several grid rows of CenCodi, PreCodi
''' and ParCodi codes, each row carrying an Import and its percentage of the total. The caller fills
''' the public fields before showing the form, and Me_Load builds the grid and seeds one row holding
''' the whole amount at 100%. Editing an Import or a Percent recalculates the other value and calls
''' zTotalitzar, which keeps mTotalPendent and the pending boxes current; btnQuadrar puts whatever
''' remains into the current row. Double-clicking a code opens a selection dialog, which exchanges
''' the chosen code through the shared pbTriat and is filtered by ids kept in mParId, mCenCodi and
''' mPreId. On accept, rows are validated against the database, the pending amount must be exactly
''' zero, and non-zero rows are appended to pbCCDistribCentres before the form closes.
''' </summary>
Public Class frmAssentamentsCCDistrib

  ''' <summary>
  ''' ParId found for the current row's ParCodi in zTriaPressupost1 and handed to the pressupost
  ''' dialog as a filter; it is set to "" when the cell is empty, and the filter is then not
  ''' applied.
  ''' </summary>
  Dim mParId As String
  ''' <summary>
  ''' CenCodi confirmed against Centres in zTriaPressupost1 and passed to the same dialog; a code
  ''' with no match gives Nothing from ExecuteScalar, which VB string comparison treats as equal to
  ''' "", so no filter is set.
  ''' </summary>
  Dim mCenCodi As String
  ''' <summary>
  ''' PreId shared by zTriaCodi1, which passes it to the partida dialog, and by
  ''' xComprovacioFinalAssignaUpdate, where CDbl converts it for the PressupostPartides and
  ''' PressupostCentres queries.
  ''' </summary>
  Dim mPreId As String
  ''' <summary>
  ''' Set by the caller before the form is shown; it is the base for every percentage and for the
  ''' pending amount, and when it is 0 the percentages are set to 0 instead of dividing.
  ''' </summary>
  Public mTotalDistribuir As Double 'import a distribuir
  ''' <summary>
  ''' These six values, with mTotalDistribuir, make up the single row the grid starts with, in
  ''' column order.
  ''' </summary>
  Public mCenCodiInicial As String
  Public mCenDescripcióInicial As String
  Public mPreCodiInicial As String
  Public mPreDescripcióInicial As String
  Public mParCodiInicial As String
  Public mParDescripcióInicial As String
  ''' <summary>
  ''' Total minus the sum of the numeric Import cells, rounded to two decimals at each step;
  ''' zTotalitzar and btnQuadrar recompute it, and BtnAcceptar_Click requires it to be exactly 0.
  ''' </summary>
  Public mTotalPendent As Double = 0

  Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Try
      ' Saves position and size under the form name so Me_Load can restore them.
      FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    Catch ex As Exception
      ' Errors are shown in a message box with the form name, the method name and the exception
      ' message, and are not passed on to the caller.
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try

  End Sub

  Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    Try

      ' Position and size are read back through the FormSetting helpers, the counterparts of the
      ' save on closing, with the other arguments taken from the current size, MinimumSize and
      ' pbfrmMenúGeneral.
      Me.Top = FormSettingTop(Me.Name, 10, 0, pbfrmMenúGeneral.Height / 2)
      Me.Left = FormSettingLeft(Me.Name, 10, 0, pbfrmMenúGeneral.Width / 2)
      Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbfrmMenúGeneral.Width)
      Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbfrmMenúGeneral.Height)

      '++ Carreguem descripcions del llenguatge
      Me.Text = Trad("Distribució Múltiple{ES}Distribución Múltiple")

      ' Each control with a non-empty Tag gets its text from Trad, which receives the Tag and the
      ' current text.
      For Each ctlCtl As Object In Me.Controls
        If ctlCtl.tag <> "" Then
          ctlCtl.text = Trad(ctlCtl.tag, ctlCtl.text)
        End If
      Next

      ' Columns are looked up by Name everywhere except btnQuadrar, which selects Cells(6), so
      ' Import must stay the seventh column.
      With dgv1
        .ColumnCount = 8
        .EnableHeadersVisualStyles = False
        .ColumnHeadersHeight = 18
        .ColumnHeadersVisible = True
        .RowTemplate.Height = 18
      End With

      ' The code columns, Import and Percent are editable; the three description columns are
      ' read-only and are filled by lookups when a code cell is validated or picked in a dialog.
      With dgv1.Columns(0)
        .Name = "CenCodi"
        .HeaderText = Trad(13, "C.Cost")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With

      With dgv1.Columns(1)
        .Name = "CenDescripció"
        .HeaderText = Trad(10, "Descripció")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        .ReadOnly = True
      End With

      With dgv1.Columns(2)
        .Name = "PreCodi"
        .HeaderText = Trad("Pressupost{ES}Presupuesto")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With

      With dgv1.Columns(3)
        .Name = "PreDesc"
        .HeaderText = Trad("Descripció{ES}Descripción")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        .ReadOnly = True
      End With

      With dgv1.Columns(4)
        .Name = "ParCodi"
        .HeaderText = Trad("Partida")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 100
        .ReadOnly = False
      End With

      With dgv1.Columns(5)
        .Name = "ParDesc"
        .HeaderText = Trad("Descripció{ES}Descripción")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        .Width = 250
        .ReadOnly = True
      End With

      With dgv1.Columns(6)
        .Name = "Import"
        .HeaderText = Trad("Import{ES}Importe")
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Same "#,0.00" pattern as the total and pending text boxes; Percent below shows two
        ' decimals without grouping.
        .DefaultCellStyle.Format = "#,0.00"
        .Width = 100
        .ReadOnly = False
      End With

      With dgv1.Columns(7)
        .Name = "Percent"
        .HeaderText = "%"
        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        .DefaultCellStyle.Format = "0.00"
        .Width = 65
        .ReadOnly = False
      End With



      ' The seed row gives the whole amount to the initial codes at 100%, so nothing is pending at
      ' the start, which is why the pending boxes are set to 0 directly instead of through
      ' zTotalitzar.
      dgv1.Rows.Add({mCenCodiInicial, mCenDescripcióInicial, mPreCodiInicial, mPreDescripcióInicial, mParCodiInicial, mParDescripcióInicial, mTotalDistribuir, Format(100, "#,0.00")})

      txtTotalDistribuir.Text = Format(mTotalDistribuir, "#,0.00")
      txtFaltaImp.Text = Format(0, "#,0.00")
      txtFaltaPerc.Text = Format(0, "#,0.00")

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try


  End Sub

  Private Sub BtnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click

    Try
      Dim mImportFila As Double

      Dim xCenCodi As String
      Dim xPreCodi As String
      Dim xParCodi As String

      Dim xClsCentreCost As New clsGwCentreCost
      ' Rows are first collected in xFiles and are appended to pbCCDistribCentres only after every
      ' row has passed the CenBloquejat check, so a rejected row leaves that shared list
      ' unchanged.
      Dim xFiles As New List(Of Object())

      'Hem de fer coincidir el total a assignar amb l'import total en %

      If xComprovacioFinalAssignaUpdate() = False Then
        ' The validation shows its own message, so none is needed here.
        Exit Sub
      End If

      'La falta per assignar ha de ser 0.00 sempre
      If mTotalPendent <> 0 Then
        ' mTotalPendent is not recomputed here; it holds the figure from the last zTotalitzar or
        ' btnQuadrar run, which each Import or Percent edit and each row removal triggers.
        MsgBox(Trad("Import desquadrat{ES}Importe descuadrado"), vbExclamation)
        Exit Sub
      End If

      ' Rows whose Import is 0 are skipped entirely: they are not checked for CenBloquejat and are
      ' not passed on.
      For Each pRow1 As DataGridViewRow In dgv1.Rows
        mImportFila = pRow1.Cells("Import").Value
        If mImportFila <> 0 Then
          xCenCodi = pRow1.Cells("CenCodi").Value
          ' Carregar loads the centre for LaActual so CenBloquejat can be read; the first row
          ' found with it True aborts the whole accept and names that code in the message.
          xClsCentreCost.Carregar(LaActual, xCenCodi, Nothing)
          xPreCodi = pRow1.Cells("PreCodi").Value
          xParCodi = pRow1.Cells("ParCodi").Value

          'fem la comprovació de si el centre de cost està blocat
          If xClsCentreCost.CenBloquejat = True Then
            MsgBox(xCenCodi & fCR(2) & Trad("Centre de cost bloquejat{ES}Centro de coste bloqueado"), vbExclamation)
            Exit Sub
          End If

          ' Each entry holds CenCodi, PreCodi, ParCodi and the amount, in that order.
          xFiles.Add(New Object() {xCenCodi, xPreCodi, xParCodi, mImportFila})
        End If
      Next pRow1

      For Each xFila As Object() In xFiles
        pbCCDistribCentres.Add(xFila)
      Next

      Me.Close()
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  Private Sub btnQuadrar_Click(sender As Object, e As EventArgs) Handles btnQuadrar.Click
    Try
      Dim ImportFila As Double
      Dim Percentualcc As Double

      ' Balances on the current row. Its own Import is zeroed first so it is not subtracted from
      ' itself, the other rows are subtracted from the total, and the remainder is written back.
      ' With a total of 1000 and other rows at 300 and 450, the current row gets 250 and 25.00%.
      mTotalPendent = mTotalDistribuir

      'aniquilem el que hi hagi a la quadrar-me
      If IsNumeric(dgv1.CurrentRow.Cells("Import").Value) Then dgv1.CurrentRow.Cells("Import").Value = 0

      For Each pRow1 As DataGridViewRow In dgv1.Rows
        ImportFila = pRow1.Cells("Import").Value
        If IsNumeric(pRow1.Cells("Import").Value) Then
          mTotalPendent = Math.Round(mTotalPendent - ImportFila, 2)
        End If
      Next

      dgv1.CurrentRow.Cells("Import").Value = mTotalPendent

      'calculem percentual
      If mTotalDistribuir <> 0 Then
        Percentualcc = Math.Round(mTotalPendent / mTotalDistribuir * 100, 2)
      End If

      dgv1.CurrentRow.Cells("Percent").Value = Percentualcc


      ' Index 6 is the Import column, so the balanced amount becomes the current cell.
      dgv1.CurrentCell = dgv1.CurrentRow.Cells(6)

      ' zTotalitzar sums all rows again, so both pending boxes return to 0 and to the color of
      ' txtTotalDistribuir.
      zTotalitzar()

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  Private Sub dgv1_CellDoubleClick1(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
    Try
      ' Three handlers share the CellDoubleClick event, and each reacts only to its own column;
      ' this one opens the pressupost dialog through zTriaPressupost1.
      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then

        Dim Conta As New clsGwCompte
        zTriaPressupost1()
        dgv1.EndEdit()
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub


  Private Sub dgv1_CellDoubleClick2(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
    Try
      ' Same pattern for ParCodi, which opens the partida dialog through zTriaCodi1.
      If dgv1.Columns(e.ColumnIndex).Name = "ParCodi" Then

        Dim Conta As New clsGwCompte
        zTriaCodi1()
        dgv1.EndEdit()
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
    Try
      If dgv1.Columns(e.ColumnIndex).Name = "CenCodi" Then

        Dim Conta As New clsGwCompte
        Dim mCentre As String
        ' A DBNull cell is passed to TriaCentre as "". An empty result leaves the row unchanged;
        ' otherwise the code and the description from pbTriatCentreDescripció are written
        ' together.
        mCentre = TriaCentre(IIf(IsDBNull(dgv1.CurrentRow.Cells("CenCodi").Value) = True, "", dgv1.CurrentRow.Cells("CenCodi").Value))
        If mCentre <> "" Then
          dgv1.CurrentRow.Cells("CenCodi").Value = mCentre
          dgv1.CurrentRow.Cells("CenDescripció").Value = pbTriatCentreDescripció
        End If

        dgv1.EndEdit()
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  'Actualitzem la desc del percentual
  Private Sub dgv1_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellValidated
    ' Keeps Import and Percent in step after either one is edited, then refreshes the description
    ' of whichever code cell was left.
    Try
      Dim mImport As Double = 0
      Dim mPercent As Double = 0
      If dgv1.Columns(e.ColumnIndex).Name = "Import" Then
        ' The raw value goes through PuntToComa before the numeric test, so the test and the
        ' conversion see its result; a non-numeric value resets both Import and Percent to 0. An
        ' Import of 250 on a total of 1000 gives a Percent of 25.
        dgv1.CurrentRow.Cells("Import").Value = PuntToComa(dgv1.CurrentRow.Cells("Import").Value, True)
        'calculem i validem el percentual
        If IsNumeric(dgv1.CurrentRow.Cells("Import").Value) Then
          mImport = dgv1.CurrentRow.Cells("Import").Value
          dgv1.CurrentRow.Cells("Import").Value = Math.Round(mImport, 2)
          If mTotalDistribuir <> 0 Then
            mPercent = Math.Round((mImport / mTotalDistribuir * 100), 2)
          Else
            mPercent = 0
          End If
          dgv1.CurrentRow.Cells("Percent").Value = mPercent
        Else
          dgv1.CurrentRow.Cells("Import").Value = 0
          dgv1.CurrentRow.Cells("Percent").Value = 0


        End If
        zTotalitzar()
      End If

      If dgv1.Columns(e.ColumnIndex).Name = "Percent" Then
        dgv1.CurrentRow.Cells("Percent").Value = PuntToComa(dgv1.CurrentRow.Cells("Percent").Value, True)
        'calculem i validem el percentual
        If IsNumeric(dgv1.CurrentRow.Cells("Percent").Value) Then
          mPercent = dgv1.CurrentRow.Cells("Percent").Value
          dgv1.CurrentRow.Cells("Percent").Value = Math.Round(mPercent, 2)

          ' The amount is derived from the rounded percentage: 12.5% of 840 gives 105.00. Because
          ' each amount is rounded, percentages that sum to 100 can still leave cents pending; on
          ' a total of 10, the rows 33.33, 33.33 and 33.34 each give 3.33, leaving 0.01.
          mImport = Math.Round(mTotalDistribuir * mPercent / 100, 2)
          dgv1.CurrentRow.Cells("Import").Value = mImport


        Else

          dgv1.CurrentRow.Cells("Import").Value = 0
          dgv1.CurrentRow.Cells("Percent").Value = 0

        End If
        zTotalitzar()

      End If

      If dgv1.Columns(e.ColumnIndex).Name = "CenCodi" Then

        Dim Conta As New clsGwCentreCost
        ' Leaving a CenCodi cell reloads the centre through clsGwCentreCost to fill CenDescripció.
        Conta.Carregar(LaActual, dgv1.CurrentRow.Cells("CenCodi").Value, Nothing)
        dgv1.CurrentRow.Cells("CenDescripció").Value = Conta.CenDescripció
      End If

      'Treballam la columna de pressupost
      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then
        dgv1.CurrentRow.Cells("PreDesc").Value = xExtreureDescPressupost()
      End If

      'Treballam la columna de partides
      If dgv1.Columns(e.ColumnIndex).Name = "ParCodi" Then
        dgv1.CurrentRow.Cells("ParDesc").Value = xExtreureDescPartida()
      End If

      If dgv1.Columns(e.ColumnIndex).Name = "PreCodi" Then

        Dim Conta As New clsGwCentreCost
        ' Leaving PreCodi also refreshes CenDescripció from the row's current CenCodi.
        Conta.Carregar(LaActual, dgv1.CurrentRow.Cells("CenCodi").Value, Nothing)
        dgv1.CurrentRow.Cells("CenDescripció").Value = Conta.CenDescripció
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  Private Sub dgv1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgv1.RowsRemoved
    ' Removing rows changes the sum, so the pending figures are recomputed.
    zTotalitzar()
  End Sub

  Private Sub zTriaPressupost1()

    ' Gathers the filters for the pressupost dialog from the current row before opening it: the
    ' ParId of its ParCodi goes into mParId and the CenCodi confirmed in Centres goes into
    ' mCenCodi. One connection serves these lookups and the description query afterwards. The Like
    ' comparisons receive the code with no wildcards added, so they act as equality unless the
    ' code itself contains the provider's wildcard characters.
    Dim xConnexio1 As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    xConnexio1.Open()

    If dgv1.CurrentRow.Cells("ParCodi").Value <> "" Then
      Dim xParCodi As String = dgv1.CurrentRow.Cells("ParCodi").Value
      Dim consulta As String = "Select ParId from Partides where ParCodi Like ?"
      Dim dtparId As New OleDb.OleDbCommand(consulta, xConnexio1)
      dtparId.Parameters.AddWithValue("?", xParCodi)
      mParId = dtparId.ExecuteScalar()
    Else
      mParId = ""
    End If

    'Si el camp de centre de cost no és buit, contruim una variable per validar la relació entre el centre i el pressupost.
    'Si no ho és, centre de cost = ""
    If dgv1.CurrentRow.Cells("CenCodi").Value <> "" Then
      Dim xCenCodi As String = dgv1.CurrentRow.Cells("CenCodi").Value
      Dim consulta As String = "Select CenCodi from Centres where CenCodi Like ?"
      Dim dtparId As New OleDb.OleDbCommand(consulta, xConnexio1)
      dtparId.Parameters.AddWithValue("?", xCenCodi)
      mCenCodi = dtparId.ExecuteScalar()
    Else
      mCenCodi = ""
    End If


    ' ShowDialog blocks inside TriaPressupostFiltrat, so the code comes back only after the dialog
    ' is closed.
    Dim xCodiPresupost As String = TriaPressupostFiltrat(dgv1.CurrentRow.Cells("PreCodi").Value)
    Dim consulta2 As String = "Select PreDesc from Pressupost where PreCodi like ?"
    Dim dtparId2 As New OleDb.OleDbCommand(consulta2, xConnexio1)
    dtparId2.Parameters.AddWithValue("?", xCodiPresupost)
    Dim xDescripPres As String = dtparId2.ExecuteScalar()
    xConnexio1.Close()
    xConnexio1.Dispose()


    ' An empty result leaves both cells as they were, although the description query has already
    ' run.
    If xCodiPresupost <> "" Then

      dgv1.CurrentRow.Cells("PreCodi").Value = xCodiPresupost
      dgv1.CurrentRow.Cells("PreDesc").Value = xDescripPres
    End If


  End Sub

  Private Sub zTriaCodi1()

    ' Mirrors zTriaPressupost1 for ParCodi: the PreId of the row's PreCodi goes into mPreId so
    ' TriaCodiPressupost can hand it to the partida dialog, and the chosen code and its ParDesc
    ' are written back only when the result is not empty.
    Dim xConnexio As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    xConnexio.Open()

    'Si el camp de pressupost no és buit, carreguem la variable PreId
    If dgv1.CurrentRow.Cells("PreCodi").Value <> "" Then
      Dim xPreCodi As String = dgv1.CurrentRow.Cells("PreCodi").Value
      Dim consulta As String = "Select PreId from Pressupost where PreCodi Like ?"
      Dim dtparId As New OleDb.OleDbCommand(consulta, xConnexio)
      dtparId.Parameters.AddWithValue("?", xPreCodi)
      mPreId = dtparId.ExecuteScalar()
    Else
      mPreId = ""
    End If

    Dim xCodiPartida As String = TriaCodiPressupost(dgv1.CurrentRow.Cells("ParCodi").Value)
    Dim consulta2 As String = "Select ParDesc from Partides where ParCodi like ?"
    Dim dtparId2 As New OleDb.OleDbCommand(consulta2, xConnexio)
    dtparId2.Parameters.AddWithValue("?", xCodiPartida)
    Dim xDescripPart As String = dtparId2.ExecuteScalar()
    xConnexio.Close()
    xConnexio.Dispose()

    If xCodiPartida <> "" Then

      dgv1.CurrentRow.Cells("ParCodi").Value = xCodiPartida
      dgv1.CurrentRow.Cells("ParDesc").Value = xDescripPart
    End If

    If xCodiPartida <> "" Then
      dgv1.CurrentRow.Cells("ParCodi").Value = xCodiPartida

    End If

  End Sub


  Public Function TriaPressupostFiltrat(ByVal xCodi As String) As String

    ' pbTriat is shared with the dialog: it carries the current code in, and whatever it holds
    ' after the dialog closes is returned, with Nothing turned into "" by If(). Each filter is
    ' assigned only when it is non-empty, so otherwise those dialog fields are left untouched.
    pbTriat = xCodi

    Dim xfrmSeleccionaPressupost As New frmSeleccionaPressupost

    If mParId <> "" Then
      xfrmSeleccionaPressupost.mParId = mParId
    End If


    'assignem el valor del centre del formulari de filtre al contingut de la variable
    If mCenCodi <> "" Then
      xfrmSeleccionaPressupost.mCenCodi = mCenCodi
    End If

    xfrmSeleccionaPressupost.ShowDialog()

    Return If(pbTriat, "")
  End Function


  Public Function TriaCodiPressupost(ByVal xCodi As String) As String

    ' Same exchange through pbTriat; mPreId is passed even when it is empty.
    pbTriat = xCodi

    Dim xfrmSeleccionaPartides As New frmSeleccionaPartides
    xfrmSeleccionaPartides.mPreId = mPreId
    xfrmSeleccionaPartides.ShowDialog()

    Return If(pbTriat, "")
  End Function

  Private Sub zTotalitzar()
    Try

      Dim Percentualcc As Double
      Dim ImportFila As Double

      ' Each subtraction is rounded to two decimals so that floating-point residue cannot leave a
      ' tiny non-zero pending amount, because BtnAcceptar_Click compares it with exact 0. With a
      ' total of 1000 and rows at 600 and 399.99, pending is 0.01 and the percentage rounds to
      ' 0.00, so only the Import box turns red.
      mTotalPendent = mTotalDistribuir

      Percentualcc = 0
      ImportFila = 0

      For Each pRow1 As DataGridViewRow In dgv1.Rows
        ImportFila = pRow1.Cells("Import").Value
        If IsNumeric(pRow1.Cells("Import").Value) Then
          mTotalPendent = Math.Round(mTotalPendent - ImportFila, 2)
        End If
      Next

      'calculem percentual
      If mTotalDistribuir <> 0 Then
        Percentualcc = Math.Round(mTotalPendent / mTotalDistribuir * 100, 2)
      End If

      txtFaltaImp.Text = Format(mTotalPendent, "#,0.00")
      ' The back color is copied from txtTotalDistribuir when the value is zero and is red
      ' otherwise, including when the rows exceed the total and the pending value is negative.
      txtFaltaImp.BackColor = IIf(mTotalPendent = 0, txtTotalDistribuir.BackColor, Color.Red)
      txtFaltaPerc.Text = Format(Percentualcc, "0.00")
      txtFaltaPerc.BackColor = IIf(Percentualcc = 0, txtTotalDistribuir.BackColor, Color.Red)

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, vbExclamation)
    End Try
  End Sub

  'Fem el check de totes les files de les que s'han de crear assentaments
  Private Function xComprovacioFinalAssignaUpdate() As Boolean
    ' Returns True only when every row passes. Each failed check shows a message and leaves
    ' through Exit Function while the result is still False, and the Finally block closes the
    ' connection on every exit. xPreCodi is declared outside the loop, so on a row with an empty
    ' PreCodi it still holds the value from an earlier row.
    Dim xPreCodi As String
    Dim xConnexio1 As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    xConnexio1.Open()
    xComprovacioFinalAssignaUpdate = False
    Try


    'Validem totes les files
    For Each pRow1 As DataGridViewRow In dgv1.Rows

      ' A non-empty PreCodi must exist exactly in Pressupost, and its PreId is then stored in
      ' mPreId for the membership checks further down in the same row. Appending "" turns a null
      ' cell into an empty string parameter.
      If pRow1.Cells("PreCodi").Value <> "" And IsDBNull(pRow1.Cells("PreCodi").Value) = False Then

        Dim consulta As String
        Dim consultaParId3 As OleDb.OleDbCommand
        Dim dtparId As OleDb.OleDbCommand

        consulta = "Select PreCodi FROM Pressupost Where PreCodi = ?"
        consultaParId3 = New OleDb.OleDbCommand(consulta, xConnexio1)
        consultaParId3.Parameters.AddWithValue("?", pRow1.Cells("PreCodi").Value & "")
        xPreCodi = consultaParId3.ExecuteScalar()

        If xPreCodi = "" Then
          MsgBox(Trad("El Pressupost " & pRow1.Cells("PreCodi").Value & " no esxisteix{ES}El Presupuesto " & pRow1.Cells("PreCodi").Value & " no existe"), vbExclamation)
          Exit Function
        ElseIf xPreCodi <> "" Then
          consulta = "Select PreId from Pressupost where PreCodi Like ?"
          dtparId = New OleDb.OleDbCommand(consulta, xConnexio1)
          dtparId.Parameters.AddWithValue("?", pRow1.Cells("PreCodi").Value & "")
          mPreId = dtparId.ExecuteScalar()
        Else
          mPreId = ""
          MsgBox("El pressupost " & mPreId & " no existeix")
        End If

      End If

      ' ParCodi without PreCodi always fails; an unknown partida and a known one only get
      ' different messages. The connection is replaced by a fresh one before this query.
      If (pRow1.Cells("ParCodi").Value <> "" And pRow1.Cells("PreCodi").Value = "") Or IsDBNull(pRow1.Cells("PreCodi").Value) Then

        If pRow1.Cells("PreCodi").Value = "" Or IsDBNull(pRow1.Cells("PreCodi").Value) Then
          Dim x As String
          xConnexio1.Dispose()
          xConnexio1 = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
          xConnexio1.Open()

          x = "Select ParCodi FROM Partides Where ParCodi = ?"
          Dim consultaParId As New OleDb.OleDbCommand(x, xConnexio1)
          consultaParId.Parameters.AddWithValue("?", pRow1.Cells("ParCodi").Value & "")
          Dim xParId As String
          xParId = consultaParId.ExecuteScalar()

          If xParId = "" Then
            MsgBox(Trad("La Partida no esxisteix.{ES}La Partida no existe."), vbExclamation)
            Exit Function
          Else
            MsgBox(Trad("No es permet assignar una Partida sense cap Pressupost.{ES}No se permite asignar una Partida sin ningún Presupuesto."), vbExclamation)
            Exit Function
          End If
        End If
      End If

      ' For a row with PreCodi but no ParCodi and no CenCodi, mPreId is refreshed when xPreCodi is
      ' non-empty; otherwise the row is rejected.
      If (pRow1.Cells("PreCodi").Value <> "" And pRow1.Cells("ParCodi").Value = "") Or IsDBNull(pRow1.Cells("ParCodi").Value) Then
        If pRow1.Cells("CenCodi").Value = "" Or IsDBNull(pRow1.Cells("CenCodi").Value) Then
          If xPreCodi <> "" Then
            Dim consulta5 As String = "Select PreId from Pressupost where PreCodi Like ?"
            Dim consultaParId5 As New OleDb.OleDbCommand(consulta5, xConnexio1)
            consultaParId5.Parameters.AddWithValue("?", pRow1.Cells("PreCodi").Value & "")
            mPreId = consultaParId5.ExecuteScalar()
          Else
            MsgBox("El Pressupost" & pRow1.Cells("PreCodi").Value & "no existeix.")
            mPreId = ""
            Exit Function
          End If
        End If
      End If

      ' In VB, And binds tighter than Or, so this runs when ParCodi and PreCodi are set and
      ' CenCodi is empty, or whenever CenCodi is DBNull. The partida must then be linked to the
      ' pressupost through PressupostPartides.
      If pRow1.Cells("ParCodi").Value <> "" And pRow1.Cells("PreCodi").Value <> "" And pRow1.Cells("CenCodi").Value = "" Or IsDBNull(pRow1.Cells("CenCodi").Value) Then

        If mPreId <> "" Then
          Dim consulta6 As String = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like ? And pp.PrePPreId = ?"
          Dim consultaParId6 As New OleDb.OleDbCommand(consulta6, xConnexio1)
          consultaParId6.Parameters.AddWithValue("?", pRow1.Cells("ParCodi").Value & "")
          ' mPreId is held as text and is passed as a Double through CDbl.
          consultaParId6.Parameters.AddWithValue("?", CDbl(mPreId))
          Dim xParCodi6 As String
          xParCodi6 = consultaParId6.ExecuteScalar()
          If xParCodi6 = "" Then
            MsgBox(Trad("La Partida " & pRow1.Cells("ParCodi").Value & " no existeix en el pressupost " & pRow1.Cells("PreCodi").Value & "{ES}La Partida " & pRow1.Cells("ParCodi").Value & " no existe en el presupuesto " & pRow1.Cells("PreCodi").Value), vbExclamation)
            Exit Function
          End If
        End If

      End If

      ' For PreCodi with a CenCodi but no ParCodi, the centre must exist in Centres and must be
      ' listed for the pressupost in PressupostCentres.
      If (pRow1.Cells("ParCodi").Value = "" And pRow1.Cells("PreCodi").Value <> "") Or IsDBNull(pRow1.Cells("ParCodi").Value) Then

        If pRow1.Cells("CenCodi").Value <> "" Then

          Dim consulta4 As String = "Select CenCodi FROM Centres Where CenCodi = ?"
          Dim consultaParId4 As New OleDb.OleDbCommand(consulta4, xConnexio1)
          consultaParId4.Parameters.AddWithValue("?", pRow1.Cells("CenCodi").Value & "")
          Dim xParId4 As String
          xParId4 = consultaParId4.ExecuteScalar()

          If xParId4 = "" Then
            MsgBox(Trad("El Centre " & pRow1.Cells("CenCodi").Value & " no esxisteix{ES}El Centro " & pRow1.Cells("CenCodi").Value & " no existe"), vbExclamation)
            Exit Function

          ElseIf xParId4 <> "" Then

            Dim consulta5 As String = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = ?"
            Dim consultaParId5 As New OleDb.OleDbCommand(consulta5, xConnexio1)
            consultaParId5.Parameters.AddWithValue("?", pRow1.Cells("CenCodi").Value & "")
            consultaParId5.Parameters.AddWithValue("?", CDbl(mPreId))
            xParId4 = consultaParId5.ExecuteScalar()

            If xParId4 = "" Then
              MsgBox(Trad("El Centre " & pRow1.Cells("CenCodi").Value & " no existeix en el pressupost " & pRow1.Cells("PreCodi").Value & "{ES}El centro " & pRow1.Cells("CenCodi").Value & " no existe en el presupuesto " & pRow1.Cells("PreCodi").Value), vbExclamation)
              Exit Function
            End If
          End If
        End If

      End If

      'tres camps obligatoris
      If (pRow1.Cells("ParCodi").Value <> "" And pRow1.Cells("PreCodi").Value = "") Or (IsDBNull(pRow1.Cells("PreCodi").Value) And dgv1.CurrentRow.Cells("CenCodi").Value <> "") Then
        ' Same two outcomes as the earlier ParCodi-without-PreCodi check: either message ends
        ' validation with False.
        Dim x As String
        x = "Select ParCodi FROM Partides Where ParCodi = ?"
        Dim consultaParId As New OleDb.OleDbCommand(x, xConnexio1)
        consultaParId.Parameters.AddWithValue("?", pRow1.Cells("ParCodi").Value & "")
        Dim xParId As String
        xParId = consultaParId.ExecuteScalar()

        If xParId = "" Then
          MsgBox(Trad("La Partida " & pRow1.Cells("ParCodi").Value & " no existeix{ES}La Partida " & pRow1.Cells("ParCodi").Value & " no existe"), vbExclamation)
          Exit Function
        Else
          MsgBox(Trad("No es permet assignar una partida sense cap pressupost"), vbExclamation)
          Exit Function
        End If
      End If

      ' With all three codes set, four checks run in order: ParCodi exists, CenCodi exists, the
      ' centre is listed for the pressupost, and the partida is linked to it. The first failure
      ' stops validation.
      If pRow1.Cells("ParCodi").Value <> "" And pRow1.Cells("PreCodi").Value <> "" And pRow1.Cells("CenCodi").Value <> "" Then
        Dim x3 As String

        x3 = "Select ParCodi FROM Partides Where ParCodi = ?"
        Dim consultaParId3 As New OleDb.OleDbCommand(x3, xConnexio1)
        consultaParId3.Parameters.AddWithValue("?", pRow1.Cells("ParCodi").Value & "")
        Dim xParId3 As String
        xParId3 = consultaParId3.ExecuteScalar()

        If xParId3 = "" Then
          MsgBox(Trad("La Partida " & pRow1.Cells("ParCodi").Value & " no existeix{ES}La Partida " & pRow1.Cells("ParCodi").Value & " no existe"), vbExclamation)
          Exit Function
        End If

        Dim xCenCodi As String
        Dim consulta2 As String = "Select CenCodi FROM Centres Where CenCodi = ?"
        Dim consultaParId2 As New OleDb.OleDbCommand(consulta2, xConnexio1)
        consultaParId2.Parameters.AddWithValue("?", pRow1.Cells("CenCodi").Value & "")
        xCenCodi = consultaParId2.ExecuteScalar()

        If xCenCodi = "" Then
          MsgBox(Trad("El Centre " & pRow1.Cells("CenCodi").Value & " no existeix{ES}El Centro " & pRow1.Cells("CenCodi").Value & " no existe"), vbExclamation)
          Exit Function
        End If

        Dim consulta5 As String = "Select PreCenCodi from PressupostCentres pc where pc.PreCenCodi Like ? And PreCenPreId = ?"
        Dim consultaParId5 As New OleDb.OleDbCommand(consulta5, xConnexio1)
        consultaParId5.Parameters.AddWithValue("?", pRow1.Cells("CenCodi").Value & "")
        consultaParId5.Parameters.AddWithValue("?", CDbl(mPreId))
        xCenCodi = consultaParId5.ExecuteScalar()

        If xCenCodi = "" Then
          MsgBox(Trad("El Centre " & pRow1.Cells("CenCodi").Value & " no existeix en el pressupost " & pRow1.Cells("PreCodi").Value & "{ES}El centro " & pRow1.Cells("CenCodi").Value & " no existe en el presupuesto " & pRow1.Cells("PreCodi").Value), vbExclamation)
          Exit Function
        End If

        If mPreId <> "" Then
          Dim consulta6 As String = "Select ParCodi from PressupostPartides pp left join Partides pa on pa.ParId = pp.PrePParId where pa.ParCodi Like ? And pp.PrePPreId = ?"
          Dim consultaParId6 As New OleDb.OleDbCommand(consulta6, xConnexio1)
          consultaParId6.Parameters.AddWithValue("?", pRow1.Cells("ParCodi").Value & "")
          consultaParId6.Parameters.AddWithValue("?", CDbl(mPreId))
          xParId3 = consultaParId6.ExecuteScalar()
          If xParId3 = "" Then
            MsgBox(Trad("La partida " & pRow1.Cells("ParCodi").Value & " no existeix en el pressupost " & pRow1.Cells("PreCodi").Value & "{ES}La partida " & pRow1.Cells("ParCodi").Value & " no existe en el presupuesto " & pRow1.Cells("PreCodi").Value), vbExclamation)
            Exit Function
          End If
        End If

      End If

    Next

    ' Reached only when the loop finishes without any Exit Function.
    xComprovacioFinalAssignaUpdate = True

    Finally
      ' Finally also runs on each Exit Function above, so the connection, which may be the
      ' replacement opened in the loop, is closed on every path.
      xConnexio1.Close()
      xConnexio1.Dispose()
    End Try

  End Function

  'Traure la descripció d'un pressupost
  Public Function xExtreureDescPressupost() As String

    ' Returns PreDesc for an exact PreCodi match. An empty cell returns "" and an unknown code
    ' returns whatever ExecuteScalar gives for no row. CellValidated calls it after a PreCodi
    ' edit.
    Dim xConnexio1 As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    xConnexio1.Open()


    If dgv1.CurrentRow.Cells("PreCodi").Value <> "" Then


      Dim consulta2 As String = "Select PreDesc from Pressupost where PreCodi = ?"
      Dim dtparId2 As New OleDb.OleDbCommand(consulta2, xConnexio1)
      dtparId2.Parameters.AddWithValue("?", dgv1.CurrentRow.Cells("PreCodi").Value & "")
      xExtreureDescPressupost = dtparId2.ExecuteScalar()
    Else
      xExtreureDescPressupost = ""

    End If

    xConnexio1.Close()
    xConnexio1.Dispose()

  End Function

  'Funció per a exteure la descripció d'una partida
  Public Function xExtreureDescPartida() As String

    ' Same lookup for ParDesc, used when a ParCodi cell is validated.
    Dim xConnexio1 As New OleDb.OleDbConnection(LaActual.CadenaConnexió)
    xConnexio1.Open()


    If dgv1.CurrentRow.Cells("ParCodi").Value <> "" Then

      Dim consulta2 As String = "Select ParDesc from Partides where ParCodi = ?"
      Dim dtparId2 As New OleDb.OleDbCommand(consulta2, xConnexio1)
      dtparId2.Parameters.AddWithValue("?", dgv1.CurrentRow.Cells("ParCodi").Value & "")
      xExtreureDescPartida = dtparId2.ExecuteScalar()
    Else
      xExtreureDescPartida = ""

    End If

    xConnexio1.Close()
    xConnexio1.Dispose()

  End Function


End Class
