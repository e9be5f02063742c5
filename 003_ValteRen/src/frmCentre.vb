''' <summary>
''' Shows one cost centre, chosen by setting mCenCodi before the form opens, and lets the user edit
''' its description and blocked flag. On load, it restores the saved window position and size and
''' translates captions when the language is not "CA". On first display, it loads the centre through
''' mClsCentre and fills the grid with every longer code that starts with mCenCodi. The exit button
''' writes the edits back through the same object and closes only if saving succeeds. Closing the
''' form by any route stores its geometry.
''' </summary>
Public Class frmCentre

  ''' <summary>
  ''' Used both as the key for Carregar and as the LIKE prefix for the sub-centre list, so it must
  ''' be set before Shown runs.
  ''' </summary>
  Public mCenCodi As String
  Public mClsCentre As New clsGwCentreCost
  ''' <summary>
  ''' Makes Me_Shown load data only once, even if the Shown event fires again.
  ''' </summary>
  Public mPrimeraActivació As Boolean = True

  Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Try
      Me.Top = FormSettingTop(Me.Name, 10, 0, (pbYmax * 0.9))
      Me.Left = FormSettingLeft(Me.Name, 10, 0, (pbXmax * 0.9))
      Me.Width = FormSettingWidth(Me.Name, Me.Size.Width, Me.MinimumSize.Width, pbXmax)
      Me.Height = FormSettingHeight(Me.Name, Me.Size.Height, Me.MinimumSize.Height, pbYmax)

      ' Each control's Tag holds the translation key and its current Text is passed as the
      ' fallback, so controls with an empty Tag keep their design text.
      If pbIdiomaActual <> "CA" Then
        If Me.Tag <> "" Then
          Me.Text = Trad(Me.Tag, Me.Text, False)
        End If

        For Each CTL In Me.Controls
          If CTL.tag <> "" Then
            CTL.text = Trad(CTL.tag, CTL.text, False)
          End If
          ' Only controls named "groupbox…" have their children translated, and only one level
          ' deep.
          If LCase(Strings.Left(CTL.name, 8)) = "groupbox" Then
            For Each XCTL In CTL.Controls
              If XCTL.tag <> "" Then
                XCTL.text = Trad(XCTL.tag, XCTL.text, False)
              End If
            Next
          End If
        Next CTL
      End If

    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    Dim con As OleDb.OleDbConnection = Nothing
    Try
      If Not mPrimeraActivació Then Exit Sub
      mPrimeraActivació = False

      ' Carregar dades del centre de cost
      mClsCentre.Carregar(LaActual, mCenCodi, Nothing)
      txtCenCodi.Text = mCenCodi
      txtCenDescripció.Text = mClsCentre.CenDescripció
      txtSaldo.Text = Format(mClsCentre.CenSaldoFinal, "#,0.00")
      chkBloquejat.Checked = mClsCentre.CenBloquejat
      ' The blocked checkbox appears only for codes exactly as long as the operative length, for
      ' example a 6-character code when that length is 6.
      chkBloquejat.Visible = (Len(mCenCodi) = LaActual.LongitudCentreCostOperatiu)

      ' Llistar subcomptes existents
      Dim llinSql As String
      Dim dad As OleDb.OleDbDataAdapter
      Dim dat As DataTable
      Dim xCol As DataGridViewColumn
      Dim n As Integer = LaActual.LongitudCentreCostOperatiu
      ' With n = 4, code "12340056" displays as "1234 0056". Requiring a length greater than
      ' mCenCodi's excludes the centre itself, and the balance is CenDeure13 minus CenHaver13,
      ' rounded to 2 decimals.
      llinSql = "Select Left(CenCodi," & n & ") & ' ' & mid(CenCodi," & n + 1 & ") as xCodi, CenDescripció, Round(CenDeure13 - CenHaver13, 2) as xSaldo from Centres Where CenCodi like ? And len(CenCodi)>" & Len(mCenCodi) & " Order by CenCodi"
      con = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
      con.Open()
      dad = New OleDb.OleDbDataAdapter(llinSql, con)
      ' OleDb binds "?" by position, and the trailing "%" turns the code into a prefix match.
      dad.SelectCommand.Parameters.AddWithValue("?", mCenCodi & "%")
      dat = New DataTable
      dad.Fill(dat)
      dgv1.DataSource = dat
      dgv1.ReadOnly = True

      ' The counter fixes the display order: code, then description, then balance.
      Dim q As Integer = 0

      xCol = dgv1.Columns("xCodi")
      xCol.DisplayIndex = q
      q += 1
      xCol.Visible = True
      xCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
      xCol.HeaderText = Trad(22, "Codi", False)
      xCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      xCol = Nothing

      xCol = dgv1.Columns("CenDescripció")
      xCol.DisplayIndex = q
      q += 1
      xCol.Visible = True
      xCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
      xCol.HeaderText = Trad(10, "Descripció", False)
      xCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      xCol = Nothing

      xCol = dgv1.Columns("xSaldo")
      xCol.DisplayIndex = q
      q += 1
      xCol.Visible = True
      xCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
      xCol.HeaderText = Trad(25, "Saldo", False)
      xCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
      xCol.DefaultCellStyle.Format = "#,0.00"
      xCol = Nothing

      con.Close()

    Catch ex As Exception
      ' The success path closes the connection itself, so this covers only failures after it was
      ' created.
      If con IsNot Nothing Then con.Close()
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

  Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
    Try
      With mClsCentre
        .CenBloquejat = chkBloquejat.Checked
        .CenDescripció = txtCenDescripció.Text
        ' If Desar returns False, the form stays open with the user's edits intact.
        If .Desar(.CenCodi, Nothing) Then Me.Close()
      End With
    Catch ex As Exception
      MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Sub

End Class
