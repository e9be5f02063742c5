''' <summary>
''' Edit form for one budget line (partida). It loads the record chosen by mPrePCodi into the text
''' boxes, fills the description when a code is typed or picked, and saves on the exit button.
''' Saving first looks up the typed code in Partides, then checks whether that code is already
''' linked to budget mPreId, lets xComprovacioFinal accept or reject it, and only then resolves
''' ParId and calls Desar1. The caller must set mPrePCodi before the form loads and mPreId, a
''' numeric id, before saving. The form's size and position are stored on close and restored on
''' load, keyed by the form name.
''' </summary>
Public Class frmPressupostPartidesFitxaM

    Public mPreId As String
    Public mPrePPreId As String
    Public selId As String
    Public mPrePId As String
    Public mPrePCodi As String

    ''' <summary>
    ''' Holds the loaded line. xComprovacioFinal compares its ParCodi with the typed code to tell an
    ''' unchanged code from a new one, and the same object is written back by Desar1.
    ''' </summary>
    Private mClsFrmPressupostPartides As New clsGwPressupostPartides
    Private mClsCodi As New clsCodi

    ''' <summary>
    ''' Set to False while Load runs and to True once the fields are filled.
    ''' </summary>
    Private mCarregat As Boolean

    Private mAuxAdapt As OleDb.OleDbDataAdapter
    Private mAuxTable As DataTable
    Private mAuxCommandBuilder As OleDb.OleDbCommandBuilder

    ''' <summary>
    ''' Stores the window geometry under the form name so that Load can restore it next time.
    ''' </summary>
    Private Sub frmPressupostPartida_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name + " - " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub frmPressupostPartida_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            mCarregat = False

            'inicialitzem
            Me.Top = FormSettingTop(Me.Name, 10, 0, (pbYmax * 0.75))
            Me.Left = FormSettingLeft(Me.Name, 10, 0, (pbXmax * 0.75))
            Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
            Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

            Me.Text = "Editar Partida"

            'Caption
            For Each i In Me.Controls
                ' Only controls with a non-empty Tag are translated; the Tag is the translation
                ' key and the current text is passed alongside it.
                If i.tag <> "" Then
                    i.text = Trad(i.tag, i.text, False)
                End If
                ' Children are translated only one level deep, and only inside controls whose name
                ' starts with "grp" in any case.
                If LCase(Strings.Left(i.name, 3)) = "grp" Then
                    'Controls dins els grups
                    For Each k In i.Controls
                        If k.tag <> "" Then
                            k.text = Trad(k.tag, k.text, False)
                        End If
                    Next
                End If
            Next

            ' Loads the line by its code rather than by id, so mPrePCodi must already hold the
            ' code of the line being edited.
            mClsFrmPressupostPartides.Carregar(LaActual, mPrePCodi, Nothing)

            With mClsFrmPressupostPartides
                txtPreCodi.Text = .ParCodi
                txtParDesc.Text = .ParDesc
                ' Shows the amount with group separators and two decimals, e.g. 1234.5 becomes
                ' "1,234.50" under a culture that uses commas for grouping.
                txtPreImport.Text = Format(.PrePImport, "#,0.00")
            End With

            mCarregat = True

        Catch ex As Exception
            MsgBox(Me.Name + " _Load" + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnTriaCodi_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCodi.Click
        zTriaCodi()
    End Sub

    Private Sub btnSortir_Click(sender As System.Object, e As System.EventArgs) Handles btnSortir.Click

        Dim frmPressupostPartides = New frmPressupostPartides
        Dim frmPressupost = New frmPressupost

        Dim mConnectionR As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        Try
            mConnectionR.Open()

            Dim mCodi As String = txtPreCodi.Text
            Dim mSQLSelect As String

            ' With an empty code nothing is saved and the form stays open.
            If mCodi <> "" Then

                'Verificar la partida
                mSQLSelect = "SELECT ParCodi FROM Partides WHERE ParCodi = ?"
                Dim cmd As New OleDb.OleDbCommand(mSQLSelect, mConnectionR)
                cmd.Parameters.AddWithValue("?", mCodi)
                ' Confirms that the typed code exists. xComprovacioFinal treats Nothing here as an
                ' unknown code.
                mPrePCodi = CStr(cmd.ExecuteScalar)

                'Comprobar si la linia existeix
                mSQLSelect = "SELECT ParCodi FROM (Partides p left join PressupostPartides pp on p.ParId = pp.PrePParId )left join Pressupost pr on pr.PreId = pp.PrePPreId WHERE ParCodi = ? And PrePPreId = ?"
                ' The join returns a row only if the code is already a line of budget mPreId, so a
                ' value here means the code is in use.
                cmd = New OleDb.OleDbCommand(mSQLSelect, mConnectionR)
                cmd.Parameters.AddWithValue("?", mCodi)
                ' CLng throws if mPreId is not numeric, and the Catch below reports that as an
                ' error.
                cmd.Parameters.AddWithValue("?", CLng(mPreId))
                mPrePPreId = CStr(cmd.ExecuteScalar)

                ' Failing validation leaves the form open with the user's input, after
                ' xComprovacioFinal has shown its message.
                If xComprovacioFinal(mPrePCodi, mPrePPreId) Then

                    'Sel·liccionar la partida
                    mSQLSelect = "SELECT ParId FROM Partides Where ParCodi = ?"
                    cmd = New OleDb.OleDbCommand(mSQLSelect, mConnectionR)
                    cmd.Parameters.AddWithValue("?", mCodi)
                    mPrePId = CStr(cmd.ExecuteScalar)

                    ' The read-only connection is released before Desar1, which is given LaActual
                    ' rather than this connection.
                    mConnectionR.Close()
                    mConnectionR.Dispose()

                    frmPressupostPartides.mPrePImport = txtPreImport.Text
                    frmPressupostPartides.mCodi = txtPreCodi.Text

                    With mClsFrmPressupostPartides
                        .PrePParId = mPrePId
                        .ParCodi = Trim(txtPreCodi.Text)
                        .PrePImport = txtPreImport.Text
                        .Desar1(LaActual, Nothing)
                    End With

                    ' Closing raises both FormClosing handlers, so the geometry is saved and the
                    ' menu item is unchecked.
                    Me.Close()

                End If

            End If

        Catch ex As Exception
            MsgBox(Me.Name + " _Sortir" + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        Finally
            mConnectionR.Dispose()
        End Try

    End Sub

    Private Sub txtPreCodi_LostFocus(sender As Object, e As System.EventArgs) Handles txtPreCodi.LostFocus

        Dim mConnectionR As New OleDb.OleDbConnection(LaActual.CadenaConnexióReadOnly)
        Try
            mConnectionR.Open()

            Dim mCodi As String = txtPreCodi.Text
            Dim mSQLSelect As String

            If mCodi <> "" Then
                mSQLSelect = "SELECT ParDesc FROM Partides WHERE ParCodi = ?"
                Dim cmd As New OleDb.OleDbCommand(mSQLSelect, mConnectionR)
                cmd.Parameters.AddWithValue("?", mCodi)
                ' For an unknown code the result is Nothing, and assigning it to the text box
                ' leaves the description empty.
                Dim mDescripcio As String = CStr(cmd.ExecuteScalar)

                txtParDesc.Text = mDescripcio 'Asignem el valor de la descripció al textbox

            End If

        Catch ex As Exception
            MsgBox(Me.Name + " _LostFocus" + fCR(1) + ex.Message, MsgBoxStyle.Exclamation)
        Finally
            mConnectionR.Dispose()
        End Try

    End Sub

    Private Sub zTriaCodi()

        'Busquem el codi de la partida
        Dim mCodi As String = TriaCodiPartida(txtPreCodi.Text)
        Dim mDescr As String = TriaCodiDesc(txtParDesc.Text)

        ' Both values come from the pickers, but they are applied only when a code was chosen, so
        ' cancelling keeps the current code and description.
        If mCodi <> "" Then
            txtPreCodi.Text = mCodi
            txtParDesc.Text = mDescr
        End If

    End Sub

    ''' <summary>
    ''' Loads the typed code into mClsCodi.
    ''' </summary>
    Private Sub zVerificarCodi(ByVal xClsComptabilitat As clsGwComptabilitat)

        With mClsCodi
            .Carregar(txtPreCodi.Text)
        End With

    End Sub

    ''' <summary>
    ''' The parameters share names with the form fields and receive the results of the two lookups
    ''' in btnSortir_Click. The function returns True only when the amount parses and the code is
    ''' acceptable.
    ''' </summary>
    Private Function xComprovacioFinal(ByVal mPrePCodi As String, ByVal mPrePPreId As String) As Boolean

        'Funcio que implementa les comprovacions finals abans de desar les dades
        'a la base de datos.
        '
        'Tambe guarda desde la funcio si dona el vistiplau a la actualitzacio o no.
        '
        Dim frmPressupostPartides = New frmPressupostPartides

        xComprovacioFinal = False

        Dim i As Double
        Dim im As Double
        Dim mPrePImport As Double = 0

        'Control del import
        Try
            ' A blank amount counts as 0. Otherwise it is rounded to 2 decimals in euro mode and
            ' to whole units otherwise, e.g. "12.345" becomes 12.35 or 12.
            i = IIf(Len(Trim(txtPreImport.Text)) = 0, 0, Math.Round(CDbl(txtPreImport.Text), IIf(LaActual.Euros, 2, 0)))
            If Len(Trim(txtPreImport.Text)) = 0 Then
                im = 0
            Else
                im = Math.Round(CDbl(txtPreImport.Text), IIf(LaActual.Euros, 2, 0))
            End If
        Catch ex As Exception
            ' A non-numeric amount ends the function here, so the result stays False.
            MsgBox(Trad("Només es permetesn valors numèrics al Import{ES}Solo están permitidos valores nuéricos en el importe", "", False), MsgBoxStyle.Exclamation)
            Exit Function
        End Try


        If IsNothing(mPrePCodi) Then
            MsgBox(Trad("El codi no existeix{ES}El código no existe", "", False), MsgBoxStyle.Exclamation)
        Else
            ' An unchanged code is accepted even though the join finds it in this budget, e.g.
            ' when editing line "A1" and keeping "A1".
            If txtPreCodi.Text = mClsFrmPressupostPartides.ParCodi Then
                xComprovacioFinal = True
            ElseIf Not IsNothing(mPrePPreId) Then
                MsgBox(Trad("El codi ja està en ús{ES}El código ya está en uso", "", False), MsgBoxStyle.Exclamation)
            Else
                xComprovacioFinal = True
            End If
        End If

    End Function

    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Unchecks the general menu's item before saving the geometry.
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name + " " + System.Reflection.MethodInfo.GetCurrentMethod.Name + fCR(2) + ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
