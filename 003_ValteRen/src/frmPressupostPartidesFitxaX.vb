''' <summary>
''' Lets the user pick a partida code and an amount and attach it to the budget whose id is in
''' mPreId. Load restores the window geometry, translates tagged captions, loads the record for
''' mPrePCodi through clsGwPressupostPartides, fills the text boxes and lists the matching rows in
''' the grid, so mPrePCodi and mPreId must be set before the form is shown. The exit button checks
''' that the code exists and is not already linked to that budget, looks up its ParId and saves
''' through Desar1. It then closes the form and refreshes every open frmPressupost grid.
''' </summary>
Public Class frmPressupostPartidesFitxaX

    Public mCodi As String
    Public mPreId As String
    Public mPrePPreId As String
    Public mPrePCodi As String
    ''' <summary>
    ''' Receives the ParId of the chosen code just before saving; it is copied into PrePParId.
    ''' </summary>
    Public mPrePId As String
    Private mClsFrmPressupostPartides As New clsGwPressupostPartides
    Private mClsCodi As New clsCodi
    ''' <summary>
    ''' Set to False when Load starts and to True only after Load finishes.
    ''' </summary>
    Private mCarregat As Boolean
    Private mAuxAdapt As OleDb.OleDbDataAdapter
    Private mAuxTable As DataTable
    Private mAuxCommandBuilder As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Stores the current position and size under the form's name so that Load can restore them
    ''' next time.
    ''' </summary>
    Private Sub frmPressupostPartida_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub frmPressupostPartida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            mCarregat = False

            ' Geometry comes from the saved settings under Me.Name; width and height pass the
            ' current size and MinimumSize, with pbXmax and pbYmax as the upper values.
            Me.Top = modFuncions.FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = modFuncions.FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = modFuncions.FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = modFuncions.FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = "Agregar Partida"
            ' Controls with an empty Tag keep their text. Translation goes only one level deeper,
            ' into containers whose name starts with "grp".
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then ctl.text = Trad(ctl.tag, ctl.text, False)
                If LCase(Strings.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl2 In ctl.Controls
                        If ctl2.tag <> "" Then ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                    Next
                End If
            Next
            ' Loads the record for the code the caller put in mPrePCodi.
            mClsFrmPressupostPartides.Carregar(LaActual, mPrePCodi, Nothing)
            With mClsFrmPressupostPartides
                txtPreCodi.Text = .ParCodi
                txtParDesc.Text = .ParDesc
                ' For example, 1234.5 is shown as "1,234.50", using the separators of the current
                ' culture.
                txtPreImport.Text = Format(.PrePImport, "#,0.00")
            End With

            ' Must run after txtPreCodi is filled, because zLlegirPressupostPartida does nothing
            ' when the code box is blank.
            zLlegirPressupostPartida()

            mCarregat = True

        Catch ex As Exception
            MsgBox(Me.Name & " _Load" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub btnTriaCodi_Click(sender As Object, e As EventArgs) Handles btnTriaCodi.Click
        zTriaCodi()
    End Sub
    Private Sub btnSortir_Click(sender As Object, e As EventArgs) Handles btnSortir.Click
        Dim LaConnexio As OleDb.OleDbConnection = Nothing
        Try
            LaConnexio = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            LaConnexio.Open()
            Dim Codi As String = txtPreCodi.Text
            If Codi <> "" Then
                Dim LaSQL As String = "SELECT ParCodi FROM Partides WHERE ParCodi = ?"
                Dim Comanda As New OleDb.OleDbCommand(LaSQL, LaConnexio)
                Comanda.Parameters.AddWithValue("?", Codi)
                ' ExecuteScalar gives Nothing when no partida has this code, and xComprovacioFinal
                ' treats that as an unknown code. This overwrites the code the form was opened
                ' with.
                mPrePCodi = Comanda.ExecuteScalar
                ' Finds the code already linked to budget mPreId. A result other than Nothing
                ' means the partida is already in use there.
                Dim LaSQL2 As String = "SELECT ParCodi FROM (Partides p left join PressupostPartides pp on p.ParId = pp.PrePParId )left join Pressupost pr on pr.PreId = pp.PrePPreId WHERE ParCodi = ? And PrePPreId = " & mPreId
                Comanda = New OleDb.OleDbCommand(LaSQL2, LaConnexio)
                Comanda.Parameters.AddWithValue("?", Codi)
                mPrePPreId = Comanda.ExecuteScalar

                ' When the check fails, a message has already been shown and the form stays open.
                If xComprovacioFinal(mPrePCodi, mPrePPreId) Then
                    LaSQL = "SELECT ParId FROM Partides Where ParCodi = ?"
                    Comanda = New OleDb.OleDbCommand(LaSQL, LaConnexio)
                    Comanda.Parameters.AddWithValue("?", Codi)
                    Me.mPrePId = Comanda.ExecuteScalar
                    ' The connection is closed before saving. The Finally block disposes it again,
                    ' which has no further effect.
                    LaConnexio.Close()
                    LaConnexio.Dispose()
                    Dim PreParti As New frmPressupostPartides
                    PreParti.mPrePImport = txtPreImport.Text
                    PreParti.mCodi = txtPreCodi.Text

                    With mClsFrmPressupostPartides
                        .PrePParId = mPrePId
                        .ParCodi = txtPreCodi.Text
                        .PrePImport = txtPreImport.Text
                        .Desar1(LaActual, Nothing)
                    End With
                    ' After closing, every open frmPressupost is refreshed with zOmplirGrid("").
                    Me.Close()
                    For Each Pressupost As Form In Application.OpenForms
                        If TypeOf Pressupost Is frmPressupost Then DirectCast(Pressupost, frmPressupost).zOmplirGrid("")
                    Next
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " _Sortir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If LaConnexio IsNot Nothing Then LaConnexio.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the description of the typed code. An unknown code makes ExecuteScalar return Nothing,
    ''' which clears the description box, while a blank code leaves it unchanged.
    ''' </summary>
    Private Sub txtPreCodi_LostFocus(sender As Object, e As EventArgs) Handles txtPreCodi.LostFocus
        Dim LaConnexio As OleDb.OleDbConnection = Nothing
        Try
            LaConnexio = New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
            LaConnexio.Open()
            Dim Codi As String = txtPreCodi.Text
            If Codi <> "" Then
                Dim LaSQL As String = "SELECT ParDesc FROM Partides WHERE ParCodi = ?"
                Dim Comanda As New OleDb.OleDbCommand(LaSQL, LaConnexio)
                Comanda.Parameters.AddWithValue("?", Codi)
                Dim ParDesc As String = Comanda.ExecuteScalar
                txtParDesc.Text = ParDesc
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " _LostFocus" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If LaConnexio IsNot Nothing Then LaConnexio.Dispose()
        End Try
    End Sub
    Private Sub zLlegirPressupostPartida()
        If Trim(txtPreCodi.Text) = "" Then Exit Sub
        ' connexió

        Dim laconnexio As New OleDb.OleDbConnection(LaActual.CadenaConnexió)


        laconnexio.Open()

        ' Crea la comanda.
        Dim laSQL As String
        ' Lists the amount of every budget row linked to this code, with no filter on budget.
        laSQL = "SELECT ParCodi, PrePImport FROM PressupostPartides pp left join Partides p on pp.PrePParId = p.ParId Where ParCodi = ? Order by ParCodi"

        ' Crea l'adaptador.
        Dim adaptador As New OleDb.OleDbDataAdapter(laSQL, laconnexio)
        adaptador.SelectCommand.Parameters.AddWithValue("?", txtPreCodi.Text)
        Dim TaulaAuxiliar As New DataTable
        Try
            adaptador.Fill(TaulaAuxiliar)
        Finally
            ' The connection is disposed even if Fill throws, and the exception then reaches
            ' Load's Catch.
            laconnexio.Dispose()
        End Try

        ' Actualitza el grid.
        dgvPartides.DataSource = TaulaAuxiliar

        'Amaga els capçal text.
        dgvPartides.ColumnHeadersVisible = False
        ' Ajusta l'amplada de la columna Codi (per defecte).
        With dgvPartides.Columns("ParCodi")
            ' The column headers are hidden, so both columns are sized to fit their cell contents.
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With
        ' Ajusta l'amplada de la columna Import (per defecte).
        With dgvPartides.Columns("PrePImport")
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With

    End Sub
    Private Sub zTriaCodi()
        ' Both pickers are always called, but the description is applied only when the code picker
        ' returns a non-empty code.
        Dim Dada As String = TriaCodiPartida(txtPreCodi.Text)
        Dim Dada2 As String = TriaCodiDesc(txtParDesc.Text)
        If Dada <> "" Then
            txtPreCodi.Text = Dada
            txtParDesc.Text = Dada2
        End If
    End Sub
    ''' <summary>
    ''' The parameters hide the fields of the same names, so the values come from btnSortir's
    ''' queries.
    ''' </summary>
    Private Function xComprovacioFinal(mPrePCodi As String, mPrePPreId As String) As Boolean
        Dim Resultat As Boolean = False
        Dim mPreImportX As Double
        Dim mPrePImportX As Double
        Dim mImpDef As Double = 0.0
        Try
            ' A blank amount counts as 0. Otherwise the text is converted with CDbl, so a
            ' non-numeric value lands in the Catch. The value is rounded to 2 decimals when
            ' LaActual.Euros is set and to 0 otherwise, so "3.456" gives 3.46 or 3. The parsed
            ' values are not used afterwards; the conversion only serves to reject bad input.
            mPreImportX = IIf(Len(Trim(txtPreImport.Text)) = 0, 0, Math.Round(CDbl(txtPreImport.Text), IIf(LaActual.Euros, 2, 0)))
            mPrePImportX = If(Len(Trim(txtPreImport.Text)) = 0, 0, Math.Round(CDbl(txtPreImport.Text), IIf(LaActual.Euros, 2, 0)))

        Catch ex As Exception
            MsgBox(Trad("Només es permetesn valors numèrics al Import{ES}Solo están permitidos valores nuéricos en el importe", "", False), MsgBoxStyle.Exclamation)
            ' Leaves with the default result of False.
            Exit Function
        End Try

        ' An unknown code is reported before an in-use code, so only one message is ever shown.
        If IsNothing(mPrePCodi) Then
            MsgBox(Trad("El codi no existeix{ES}El código no existe", "", False), MsgBoxStyle.Exclamation)
        Else
            If Not IsNothing(mPrePPreId) Then
                MsgBox(Trad("El codi ja està en ús{ES}El código ya está en uso", "", False), MsgBoxStyle.Exclamation)
            Else
                Resultat = True
            End If
        End If
        xComprovacioFinal = Resultat
    End Function
    ''' <summary>
    ''' A second closing handler that also unchecks mnuArxiusAssentaments on the general menu form
    ''' before saving the geometry.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            ' Posa el botó del menú com NO seleccionat.
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            modFuncions.FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
