''' <summary>
''' Moves a block of journal entries, numbered A to Z in an origin journal, into a destination
''' journal and then renumbers the origin entries that followed the block. On leaving either text
''' box, the number is checked against the origin journal through the shared mClsAssentCap. When the
''' move is accepted, the same object gives the starting number in the destination. Accepting counts
''' the headers and detail lines affected and asks for confirmation. It then loads every origin
''' header from A upward, rewrites its journal and number in memory, and writes all rows back with
''' one adapter update. One OleDb connection is opened in Load, used by every query and closed when
''' the form closes.
''' </summary>
Public Class frmDiarisMoureAssentaments
    '!--- Dim
    Public mDiariOrigenText As String = ""          'per invocació des de carrec manual

    ''' <summary>
    ''' Shared by the LostFocus lookups and by the move. Each call overwrites its contents, so
    ''' AscNúmero is read straight after BuscarNouAscNúmero.
    ''' </summary>
    Private mClsAssentCap As New clsGwAssentCap
    Private mConn As New OleDb.OleDbConnection
    '!--- Load
    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            'prenc l'Idioma
            If Tag <> "" Then Text = Trad(Tag, Text, False)
            ' Translates captions of top-level controls and of controls nested up to two levels
            ' inside containers whose names start with "grp". Deeper controls keep their text.
            For Each ctl In Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Strings.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl2 In ctl.Controls
                        If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                        If LCase(Strings.Left(ctl2.name, 3)) = "grp" Then
                            For Each ctl3 In ctl2.Controls
                                If ctl3.tag <> "" Then ctl3.text = Trad(ctl3.tag, ctl3.text, False)
                            Next
                        End If
                    Next
                End If
            Next

            '!--- Carrego contingut de la cerca :   
            LaActual.DiarisOmplirCombo(comboOrigen)
            LaActual.DiarisOmplirCombo(comboDestinació)

            txtNúmeroA.Text = ""
            lblNúmero_i_línia_A.Text = ""

            txtNúmeroZ.Text = ""
            lblNúmero_i_línia_Z.Text = ""

            ' Stays open for the life of the form. The counts, the adapter and the lookups all
            ' reuse it, and FormClosing closes it.
            mConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mConn.Open()

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        ' State 0 is ConnectionState.Closed, so only a connection that was opened gets closed and
        ' disposed.
        If mConn.State <> 0 Then
            mConn.Close()
            mConn.Dispose()
        End If
    End Sub
    '!--- Shown
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs after Load has filled both combos. Setting both to the same journal means
        ' Accept refuses until the user picks a different one in one of them.
        If mDiariOrigenText <> "" Then
            comboDestinació.Text = mDiariOrigenText
            comboOrigen.Text = mDiariOrigenText
        End If
    End Sub
    '!--- Botons
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        Dim Canvi As Long, NumeroAssentamentOriginal As Long
        Dim xNumDeAssientosHaIMoure As Long, xConjuntILinia As String

        Dim AscIdCapDiUltimAssentamentQueNoCanvia As Long

        Dim xQuants_Ordinals_de_Diari_d_Origen_a_canviar As Long

        Dim Temp1 As Long, Temp2 As Long
        Dim xSql As String
        ' The journal code is the first two characters of the combo text, trimmed. The queries and
        ' the updated rows use these codes, not the full text.
        Dim xDiariOrigen As String = Trim(Strings.Left(comboOrigen.Text, 2))
        Dim xDiariDesti As String = Trim(Strings.Left(comboDestinació.Text, 2))

        Try
            lblProcésEnCurs.Text = ""

            '!--- Comprovem que la cosa sigui lògica
            If comboOrigen.Text = comboDestinació.Text Then
                MsgBox(Trad(51.034, "El diari d'origen és el mateix que el de destinació.", False))
                Exit Sub
            End If

            '!--- Comprovem que el bloc sigui lògic
            If Val(txtNúmeroA.Text) = 0 Then
                txtNúmeroA.Focus()
                Exit Sub
            End If
            If Val(txtNúmeroZ.Text) = 0 Then
                txtNúmeroZ.Focus()
                Exit Sub
            End If
            ' A reversed range is swapped, so A=20, Z=15 becomes the block 15 to 20.
            If CLng(txtNúmeroA.Text) > CLng(txtNúmeroZ.Text) Then
                Canvi = txtNúmeroA.Text
                txtNúmeroA.Text = txtNúmeroZ.Text
                txtNúmeroZ.Text = Canvi
            End If

            ' Hidden and disabled so the move cannot be started twice while it runs; they are
            ' restored if it fails.
            btnAcceptar.Visible = False
            btnCancelar.Visible = False

            txtNúmeroA.Enabled = False
            txtNúmeroZ.Enabled = False

            Me.Cursor = Cursors.WaitCursor

            ' Moved entries are numbered consecutively in the destination from the AscNúmero found
            ' here.
            mClsAssentCap.BuscarNouAscNúmero(xDiariDesti, False, mConn)
            NumeroAssentamentOriginal = mClsAssentCap.AscNúmero
            ' Despite its name, this holds A: origin entries after Z are renumbered starting from
            ' this value.
            AscIdCapDiUltimAssentamentQueNoCanvia = CLng(txtNúmeroA.Text)

            '!--- Tinc que recàlcular ordinals !!!
            '!--- Ordinals del diari origen que restaran a han de variar
            'selecciono tots els que son majors que el final del treball

            xSql = "SELECT Count(AssentCap.AscIdCap) AS xQuants FROM AssentCap Where AscNúmero >? And AscDiari & '' = ?"
            Dim odbCommand As New OleDb.OleDbCommand(xSql, mConn)
            ' OleDb matches parameters by position, not by name, so the AddWithValue calls must
            ' follow the order of the ? marks.
            odbCommand.Parameters.AddWithValue("@NumeroZ", CLng(txtNúmeroZ.Text))
            odbCommand.Parameters.AddWithValue("@Diari", xDiariOrigen)
            ' Headers after Z, which will be renumbered. NullToZero turns a missing scalar into 0.
            Temp1 = NullToZero(odbCommand.ExecuteScalar)           'Ordinals del diari origen que caldrà canviar

            xSql = "SELECT Count(AssentCap.AscIdCap) AS xQuants FROM AssentCap Where AscNúmero >=? And AscNúmero <=? And AscDiari & '' = ?"
            odbCommand = New OleDb.OleDbCommand(xSql, mConn)
            odbCommand.Parameters.AddWithValue("@NumeroA", CLng(txtNúmeroA.Text))
            odbCommand.Parameters.AddWithValue("@NumeroZ", CLng(txtNúmeroZ.Text))
            odbCommand.Parameters.AddWithValue("@Diari", xDiariOrigen)
            xNumDeAssientosHaIMoure = NullToZero(odbCommand.ExecuteScalar)           'Ordinals del diari origen que seran traslladats
            '!---
            xSql = "SELECT Count(AssentDet.AsDIdDet) AS xQuants FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where AscNúmero >? And AscDiari & '' = ?"
            odbCommand = New OleDb.OleDbCommand(xSql, mConn)
            odbCommand.Parameters.AddWithValue("@NumeroZ", CLng(txtNúmeroZ.Text))
            odbCommand.Parameters.AddWithValue("@Diari", xDiariOrigen)
            xQuants_Ordinals_de_Diari_d_Origen_a_canviar = NullToZero(odbCommand.ExecuteScalar)           'Línies del diari origen que caldrà canviar

            '!--- Línies que seran traslladades
            xSql = "SELECT Count(AssentDet.AsDIdDet) AS xQuants FROM AssentCap INNER JOIN AssentDet ON AssentCap.AscIdCap = AssentDet.AsdIdCap Where AscNúmero >=?  And AscNúmero <=?  And AscDiari & '' = "
            xSql = xSql & "?"

            odbCommand = New OleDb.OleDbCommand(xSql, mConn)
            odbCommand.Parameters.AddWithValue("@NumeroA", CLng(txtNúmeroA.Text))
            odbCommand.Parameters.AddWithValue("@NumeroZ", CLng(txtNúmeroZ.Text))
            odbCommand.Parameters.AddWithValue("@Diari", xDiariOrigen)
            Temp2 = NullToZero(odbCommand.ExecuteScalar)           'Línies que seran traslladades

            Me.Cursor = Cursors.Default

            ' The translated template uses # for the header count and * for the line count.
            xConjuntILinia = Trad(51.035, "Es traspassaran # assentaments * línies", True)
            xConjuntILinia = Replace(xConjuntILinia, "#", xNumDeAssientosHaIMoure)
            xConjuntILinia = Replace(xConjuntILinia, "*", Temp2)

            '!--- Recalcular !------
            If Temp1 <> 0 Or xQuants_Ordinals_de_Diari_d_Origen_a_canviar <> 0 Then
                xConjuntILinia = xConjuntILinia & fCr(1) & Trad(1310.002, "i caldrà renumerar # assentaments * línies", True)
                xConjuntILinia = Replace(xConjuntILinia, "#", Temp1)
                xConjuntILinia = Replace(xConjuntILinia, "*", xQuants_Ordinals_de_Diari_d_Origen_a_canviar)
            End If


            xConjuntILinia = xConjuntILinia & fCr(2) & Trad(202.001, "Voleu continuar ?", False)
            ' DefaultButton2 makes No the default. Answering No closes the form with nothing
            ' changed.
            If MsgBox(xConjuntILinia, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) = vbYes Then
                Me.Cursor = Cursors.WaitCursor

                '!--- Ara haig de canviar els ordinals
                '!--- Assentament, d'un en un ... ALERTA és lent

                Dim odbAdapter As New System.Data.OleDb.OleDbDataAdapter
                Dim dtLocal As New System.Data.DataTable

                ' Loads every origin header from A upward, both the block and the entries after
                ' it, ordered by number so the renumbering follows the existing sequence.
                xSql = "Select * From AssentCap Where AscNúmero >= ? And AscDiari & '' = ? "          'assentaments del ordinal 2
                xSql = xSql & " Order by AscNúmero"

                odbAdapter = New System.Data.OleDb.OleDbDataAdapter(xSql, mConn)
                odbAdapter.SelectCommand.Parameters.AddWithValue("@NumeroA", AscIdCapDiUltimAssentamentQueNoCanvia)
                odbAdapter.SelectCommand.Parameters.AddWithValue("@Diari", xDiariOrigen)
                odbAdapter.Fill(dtLocal)

                Dim pkDataColumn(0) As DataColumn
                ' The command builder derives the UPDATE from the single-table SELECT * above. The
                ' adapter then writes each modified row back.
                Dim odbcCommandBuilder As New OleDb.OleDbCommandBuilder(odbAdapter)
                odbAdapter.UpdateCommand = odbcCommandBuilder.GetUpdateCommand()

                ' Rows are keyed on AscIdCap.
                pkDataColumn(0) = dtLocal.Columns("AscIdCap")
                dtLocal.PrimaryKey = pkDataColumn

                Dim drLocal As System.Data.DataRow

                For Each drLocal In dtLocal.Rows
                    With drLocal
                        lblProcésEnCurs.Text = (.Item("AscNúmero") & " / " & .Item("AscData"))
                        ' Example: A=10, Z=12, destination start 40, origin holds 10 to 15.
                        ' Entries 10, 11 and 12 become destination 40, 41 and 42. Entries 13, 14
                        ' and 15 become origin 10, 11 and 12. Because later entries are numbered
                        ' one after another from A, any gaps above Z are closed too.
                        If .Item("AscNúmero") <= CLng(txtNúmeroZ.Text) Then          'Cas 1
                            'diari i numero de bloc destí
                            .Item("AscDiari") = xDiariDesti
                            .Item("AscNúmero") = NumeroAssentamentOriginal
                            NumeroAssentamentOriginal += 1
                        Else              'Cas 2 assentament superior al final del bloc
                            .Item("AscNúmero") = AscIdCapDiUltimAssentamentQueNoCanvia
                            AscIdCapDiUltimAssentamentQueNoCanvia += 1
                        End If
                    End With
                Next
                ' Nothing reaches the database until this call. An exception in the loop writes
                ' nothing, and the catch restores the controls.
                odbAdapter.Update(dtLocal)
                ' Marks the rows as unchanged once the update has run.
                dtLocal.AcceptChanges()

                Me.Cursor = Cursors.Default
                MsgBox(Trad(201, "Procés finalitzat", False))
                Me.Close()
            Else
                btnCancelar_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            ' Undoes the hiding and disabling done before the counts, so the user can correct the
            ' input and retry.
            Me.Cursor = Cursors.Default
            btnAcceptar.Visible = True
            btnCancelar.Visible = True
            txtNúmeroA.Enabled = True
            txtNúmeroZ.Enabled = True
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtNúmeroA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNúmeroA.KeyPress
        ' Enter is turned into Tab, which moves focus and so fires the LostFocus check below.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtNúmeroA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNúmeroA.LostFocus
        Try
            If Trim(txtNúmeroA.Text) <> "" Then
                ' The text is normalised through PuntToComa and CLng. A non-numeric entry throws
                ' and is reported by the catch.
                txtNúmeroA.Text = CLng(PuntToComa(txtNúmeroA.Text, True))
                lblNúmero_i_línia_A.Text = ""

                Dim xDiari As String = Trim(Strings.Left(comboOrigen.Text, 2))
                ' Looks the number up in the origin journal. The label then shows the number with
                ' the first detail line of that entry.
                mClsAssentCap.CarregarPerDiari_i_Numero(LaActual, xDiari, CLng(txtNúmeroA.Text), mConn)
                If mClsAssentCap.AscIdCap <> 0 Then
                    lblNúmero_i_línia_A.Text = txtNúmeroA.Text & " / " & mClsAssentCap.PrimerAsdLinia(Nothing)
                    lblNúmero_i_línia_A.Refresh()
                Else
                    ' An unknown number is cleared and refocused, so Accept's Val check stops
                    ' until a valid number is entered.
                    MsgBox(txtNúmeroA.Text & fCr(1) & Trad(1750.013, "Aquest assentament no existeix", False))
                    txtNúmeroA.Text = ""
                    txtNúmeroA.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub txtNúmeroZ_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNúmeroZ.KeyPress
        ' Same Enter-to-Tab conversion as for the start number.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtNúmeroZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNúmeroZ.LostFocus
        Try
            If Trim(txtNúmeroZ.Text) <> "" Then
                ' Normalised the same way as the start number. A non-numeric entry is reported by
                ' the catch.
                txtNúmeroZ.Text = CLng(PuntToComa(txtNúmeroZ.Text, True))
                lblNúmero_i_línia_Z.Text = ""

                Dim xDiari As String = Trim(Strings.Left(comboOrigen.Text, 2))
                ' Checked against the origin journal like the start number, but the label shows
                ' the last detail line of the entry.
                mClsAssentCap.CarregarPerDiari_i_Numero(LaActual, xDiari, CLng(txtNúmeroZ.Text), mConn)
                If mClsAssentCap.AscIdCap <> 0 Then
                    lblNúmero_i_línia_Z.Text = txtNúmeroZ.Text & " / " & mClsAssentCap.UltimAsdLinia(Nothing)
                    lblNúmero_i_línia_Z.Refresh()
                Else
                    ' An unknown end number is cleared and refocused in the same way.
                    MsgBox(txtNúmeroZ.Text & fCr(1) & Trad(1750.013, "Aquest assentament no existeix", False))
                    txtNúmeroZ.Text = ""
                    txtNúmeroZ.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCr(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
