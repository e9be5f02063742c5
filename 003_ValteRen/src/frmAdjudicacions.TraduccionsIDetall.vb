' Translates the form's captions, builds a half-transparent blue-tinted copy of an image, and
' handles the form's journal combo, grid double-click, account chooser and closing events.
' Choosing a journal stores its id in LaActual and refills the grid through zOmplirGrid.
' Double-clicking a grid row opens frmDetallAssent as a modal dialog with that row's entry number,
' account, journal and sum, and refills the grid only when the dialog reports success. Closing
' unchecks the linked menu item and saves the form's position and size under its name. Two string
' helpers insert text at a position counted from the start or from the end of a string.
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb


Partial Public Class frmAdjudicacions
    Inherits System.Windows.Forms.Form

    Private Sub traduccions()
        ' Literal strings carry two language variants separated by {ES}, while most controls take
        ' theirs from their Tag.
        GroupBoxFiltratge.Text = Trad("Filtratge{ES}Filtrado")
        GroupBox1Data.Text = Trad("Data Inicial/Final{ES}Fecha Inico/Fin")
        lblCompte.Text = Trad(lblCompte.Tag)
        lblCentre.Text = Trad(lblCentre.Tag)
        lblPressupost.Text = Trad(lblPressupost.Tag)

        GroupBoxAssignacio.Text = Trad(GroupBoxAssignacio.Tag)
        lblAssignaCentre.Text = Trad(lblAssignaCentre.Tag)
        lblAssignaPressupost.Text = Trad(lblAssignaPressupost.Tag)
        btnAssignaValors.Text = Trad(btnAssignaValors.Tag)

        btnEsborraValors.Text = Trad("Eliminar Valors{ES}Eliminar Valores")
        btnSeleccionarTots.Text = Trad(btnSeleccionarTots.Tag)

        lblDesripcióAssent.Text = Trad("Descripció Assentament{ES}Descripción Asiento")
        Label3.Text = Trad("Diari{ES}Diario",  , False)
        lblDescripcióCompte.Text = Trad("Descripció Compte/Prov.{ES}Descripción Cuenta/Prov.",  , False)
        lblComentari.Text = Trad("Comentari{ES}Comentario",  , False)

        chkSeleccionaTotsComptes.Text = Trad("Sel. tots{ES}Sel. todos",  , False)
        chkSeleccionaTotsCentre.Text = Trad("Sel. tots{ES}Sel. todos",  , False)
        chkSeleccionaTotsPartides.Text = Trad("Sel. tots{ES}Sel. todos",  , False)
        chkSeleccionaTotsPressupost.Text = Trad("Sel. tots{ES}Sel. todos",  , False)
    End Sub

    Private Function resaltarImatge(imatgeOriginal As System.Drawing.Image) As System.Drawing.Bitmap
        'Crear un bitmap del mateix tamany que l imatge original
        Dim bmpResaltada As New System.Drawing.Bitmap(imatgeOriginal.Width, imatgeOriginal.Height)
        ' The bitmap starts empty, so the output is only what DrawImage paints through the colour
        ' matrix below.
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmpResaltada)
        'Definir una matriu de color
        Dim matriuColor As New System.Drawing.Imaging.ColorMatrix(New Single()() _
        {New Single() {1, 0, 0, 0, 0},
      New Single() {0, 1, 0, 0, 0},
      New Single() {0, 0, 1, 0, 0},
      New Single() {0, 0, 0, 0.5F, 0},
      New Single() {0, 0, 1, 0, 1}})

        'crear attributs de color a la imatge
        Dim atributsColor As New System.Drawing.Imaging.ImageAttributes()
        'estableix la matriu de color
        atributsColor.SetColorMatrix(matriuColor)

        'dibuixar l imatge fent servir la color matrix
        g.DrawImage(imatgeOriginal, New System.Drawing.Rectangle(0, 0, imatgeOriginal.Width, imatgeOriginal.Height), 0, 0, imatgeOriginal.Width, imatgeOriginal.Height, System.Drawing.GraphicsUnit.Pixel, atributsColor)
        ' The Graphics and ImageAttributes are released here, but the returned bitmap belongs to
        ' the caller.
        g.Dispose()
        atributsColor.Dispose()

        'Retornar el bitmap que hem creat
        Return bmpResaltada
    End Function

    Private Sub comboDiaris_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboDiaris.SelectedIndexChanged
        Try
            ' While mPrimeraActivació is set, index changes are ignored, so filling the combo does
            ' not trigger a grid refill.
            If Not mPrimeraActivació Then
                ' The id is the first two characters of the combo text, trimmed. Text such as "7
                ' General" gives "7".
                LaActual.DiariActiuId = Trim(Strings.Left(comboDiaris.Text, 2))
                zOmplirGrid("")
                dgv1.Focus()
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            ' Hides the progress label so it does not stay on screen after a failed refill.
            lblProcésEnCurs.Visible = False
        End Try
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        ' The event fires for the button being unchecked as well as the one being checked, so only
        ' the checked one sets the label.
        If rb.Checked Then
            lblPercOImport.Text = rb.Text
        End If
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try

            'Desvincular menú form
            pbfrmMenúGeneral.mnuArxiusAssentaments.Checked = False
            ' Saves the current bounds under the form's name.
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
          vbOKOnly + vbExclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts contingut before the character at index. ("ABCD", "x", 1) gives "AxBCD". Index 0
    ''' prepends, but an index equal to the length or negative returns the string unchanged, so this
    ''' cannot append.
    ''' </summary>
    Function AfegirAlPrincipiDesDeIndex(cadena As String, contingut As String, index As Integer) As String
        If index >= 0 AndAlso index < cadena.Length Then
            Dim part1 As String = cadena.Substring(0, index)  ' Agafem tots els elements fins a l'index specific
            Dim part2 As String = cadena.Substring(index)     ' Agafem el reste dels elements

            Dim cadena2 As String = part1 & contingut & part2  ' Afegim el contingut entre el primer tros i el segon

            Return cadena2
        Else
            Return cadena
        End If
    End Function

    ''' <summary>
    ''' Inserts contingut before the last index characters. ("ABCD", "x", 1) gives "ABCxD", and
    ''' index 0 appends. An index equal to the length returns the string unchanged, so this cannot
    ''' prepend.
    ''' </summary>
    Function AfegirAlFinalDesDeIndex(cadena As String, contingut As String, index As Integer) As String
        If index >= 0 AndAlso index < cadena.Length Then
            Dim part1 As String = cadena.Substring(0, cadena.Length - index)  ' Agafem els elements fins a "index" caràcters abans del final
            Dim part2 As String = cadena.Substring(cadena.Length - index)     ' Agafem els últims "index" elements

            Dim cadena2 As String = part1 & contingut & part2  ' Afegim el contingut entre el primer tros i el segon

            Return cadena2
        Else
            Return cadena
        End If
    End Function

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        Try
            ' A RowIndex of -1 is the header row, so header double-clicks are ignored.
            If e.RowIndex >= 0 Then
                Using mostrarDetall As New frmDetallAssent

                If Me.dgv1.CurrentRow IsNot Nothing Then
                    If dgv1.CurrentRow.Cells("AscNúmero") IsNot Nothing AndAlso dgv1.CurrentRow.Cells("AsdCompte") IsNot Nothing Then
                        ' Only the entry number and the account are checked for DBNull. The
                        ' journal and the sum are passed as they are.
                        If Not IsDBNull(dgv1.CurrentRow.Cells("AscNúmero").Value) Then
                            If Not IsDBNull(dgv1.CurrentRow.Cells("AsdCompte").Value) Then
                                With mostrarDetall
                                    .mNumAss = dgv1.CurrentRow.Cells("AscNúmero").Value
                                    .mCompteAss = dgv1.CurrentRow.Cells("AsdCompte").Value
                                    .mAscDiari = dgv1.CurrentRow.Cells("AscDiari").Value
                                    .mTotalDistribuir = dgv1.CurrentRow.Cells("SumaDeAsdImport").Value
                                    .ShowDialog()
                                    ' The grid is refilled only when the dialog reports success,
                                    ' so cancelling keeps the current rows and selection.
                                    If mostrarDetall.pbComprovacioExistosa Then
                                        'si hi ha hagut alguna edició cal refrescar grid
                                        zOmplirGrid("")
                                    End If
                                    .Dispose()
                                End With
                            End If
                        End If
                    End If
                End If
                End Using

            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
              vbOKOnly + vbExclamation)
        End Try

    End Sub


    Private Async Sub btnTriaCompte_Click(sender As Object, e As EventArgs) Handles btnTriaCompte.Click
        Try
            Dim mCompte As String
            mCompte = Trim(txtBuscaCompte.Text)

            If mEstilClassic Then
                ' The trimmed search text seeds whichever chooser mEstilClassic selects. Both
                ' return the chosen account code.
                mCompte = TriaCompteClassic(mCompte)
            Else
                mCompte = TriaCompte6(mCompte)

            End If

            ' An empty result means nothing was chosen, so the text box and the loaded account
            ' keep their previous values.
            If mCompte = "" Then
                Exit Sub
            End If

            ' Loads the chosen account for the current context before showing its code, so the
            ' text box only changes when loading succeeds.
            mClsCompteAntic.Carregar(LaActual, mCompte, Nothing)
            txtBuscaCompte.Text = mCompte


        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message,
                  vbOKOnly + vbExclamation)
        End Try

    End Sub

End Class
