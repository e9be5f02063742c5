''' <summary>
''' Lets the user pick, for two income categories, which account codes apply, and keeps each choice
''' as a comma-separated string in the application's registry settings under the section
''' ComptesIngressos. On load the form translates its captions and reads both settings into their
''' text boxes. It then fills two checked lists with the codes from the Comptes table and checks the
''' items that the saved strings name. Each multiple-filter button enlarges the form to reveal its
''' checked-list panel, switches to it from the other panel, or closes it, and the m fields track
''' the added size so that closing can undo it. The save buttons on the panels turn the checked
''' items back into a string, and a highlighted copy of a button's image marks a category that has
''' codes checked.
''' </summary>
Public Class frmComptesIngressos
    ''' <summary>
    ''' True while the form is enlarged to show one of the two checked-list panels; the filter
    ''' buttons read it to choose between opening, switching and closing.
    ''' </summary>
    Private mAmpliat As Boolean = False
    ''' <summary>
    ''' Name of the panel opened last; it is compared with a panel's Name to tell a switch from a
    ''' second click on the same button.
    ''' </summary>
    Private mAnteriorPanel As String
    ''' <summary>
    ''' Extra height that the panel being opened needs beyond mLlargadaBase: 0 for the own-activity
    ''' panel, 27 for the subsidies panel.
    ''' </summary>
    Private mNovaLlargada As Integer = 0
    ''' <summary>
    ''' Extra height of the panel currently shown, kept so that a later switch or close can subtract
    ''' it again.
    ''' </summary>
    Private mLlargadaAnterior As Integer = 0
    ''' <summary>
    ''' Height added when a panel opens from the compact size, and also the absolute height that the
    ''' save buttons set.
    ''' </summary>
    Private mLlargadaBase As Integer = 150

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Position and size are read through helpers keyed by the form name, with three
            ' quarters of pbYmax and pbXmax passed for top and left and the full values for width
            ' and height.
            Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbXmax)
            Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbYmax)
            '
            If Me.Tag <> "" Then
                Me.Text = Trad(Me.Tag, Me.Text, False)
            End If
            '
            For Each ctl In Me.Controls
                If ctl.tag <> "" Then
                    ctl.text = Trad(ctl.tag, ctl.text, False)
                End If
                If LCase(Microsoft.VisualBasic.Left(ctl.name, 3)) = "grp" Then
                    For Each ctl2 In ctl.Controls
                        If ctl2.tag <> "" Then
                            ctl2.text = Trad(ctl2.tag, ctl2.text, False)
                        End If
                        If LCase(Microsoft.VisualBasic.Left(ctl2.name, 3)) = "grp" Then
                            For Each ctl3 In ctl2.controls
                                If ctl3.tag <> "" Then
                                    ctl3.text = Trad(ctl3.tag, ctl3.text, False)
                                End If
                            Next
                        End If
                    Next
                End If
            Next
            ' Both panels start hidden so the form opens in the compact layout, which the size
            ' bookkeeping in the filter buttons assumes, since mAmpliat starts False.
            Me.pnlCompteAltresIngressosActivitatPròpia.Visible = False
            Me.pnlCompteSubvencionsITrasnferènciesRebudes.Visible = False
            ' Order matters: zOmplirFms must fill the lists before carregarSettingsFMS checks
            ' items against the saved strings.
            zLlegirSettings()
            zOmplirFms()
            carregarSettingsFMS()
        Catch ex As Exception
            ' Any failure during load, including a database error from zOmplirFms, is reported in
            ' a message box, and the steps after it are skipped.
            MsgBox(Me.Name & "_Load" & fCR(1) & ex.Message, vbExclamation)
        End Try
    End Sub

    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        ' Stores both text boxes as they stand. Codes typed by hand, or a box emptied by a save
        ' button with nothing checked, are persisted only here.
        SaveSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia", Me.txtAltresIngressosActivitatPropia.Text)
        SaveSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes", Me.txtSubvencionsITransferenciesRebudes.Text)
        Me.Close()
    End Sub

    Private Sub zLlegirSettings()
        ' An absent setting reads as an empty string.
        Me.txtAltresIngressosActivitatPropia.Text = GetSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia", "")
        Me.txtSubvencionsITransferenciesRebudes.Text = GetSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes", "")
    End Sub

    Private Sub btnTriaCompteAltresIngressosActivitatPròpia_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompteAltresIngressosActivitatPropia.Click
        Dim vcompte As String
        ' TriaCompte receives "55" as its starting value; an empty return is taken as no choice
        ' and changes nothing.
        vcompte = CStr(55)
        '
        vcompte = TriaCompte(vcompte)
        If vcompte <> "" Then
            Me.txtAltresIngressosActivitatPropia.Text = vcompte
            ' The chosen code is saved at once, and carregarSettingsFMS resyncs the checked list
            ' so that it shows only that code checked, if the list contains it.
            SaveSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia", Me.txtAltresIngressosActivitatPropia.Text)
            carregarSettingsFMS()
        End If
    End Sub

    Private Sub btnTriaCompteSubvencionsITransferènciesRebudes_Click(sender As System.Object, e As System.EventArgs) Handles btnTriaCompteSubvencionsITransferenciesRebudes.Click
        Dim vcompte As String
        ' Same flow as the other pick button, for the subsidies text box and list.
        vcompte = CStr(55)
        '
        vcompte = TriaCompte(vcompte)
        If vcompte <> "" Then
            Me.txtSubvencionsITransferenciesRebudes.Text = vcompte
            SaveSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes", Me.txtSubvencionsITransferenciesRebudes.Text)
            carregarSettingsFMS()
        End If
    End Sub

    Private Sub btnFiltratgeMúltipleCompteAltresIngressosActivitatPròpia_Click(sender As System.Object, e As System.EventArgs) Handles btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Click
        ' This panel needs no height beyond mLlargadaBase. Trace from compact width W and height
        ' H: a first click gives W+130 by H+150, and a second click finds mAnteriorPanel equal to
        ' this panel and returns to W by H.
        mNovaLlargada = 0
        If Me.mAmpliat = False Then
            Me.Width = Me.Width + 130                               ' Add size to the command menu
            Me.Height = Me.Height + Me.mLlargadaBase ' Add size taking into account there is the command panel and a detail panel
            Me.mAmpliat = True
        Else
            ' A switch keeps the width and only trades the previous panel's extra height for this
            ' one's; coming from the subsidies panel that is -27 then +0.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> Me.pnlCompteAltresIngressosActivitatPròpia.Name Then
                ' NO és el panell ja obert
                Me.Height = Me.Height - mLlargadaAnterior
                Me.Height = Me.Height + mNovaLlargada
            Else
                ' És el panell ja obert
                Me.Width = Me.Width - 130
                ' Closing this panel takes back 130 in width and 150 in height.
                Me.Height = Me.Height - Me.mLlargadaBase  'Quanta size delete to the command menu
                Me.pnlCompteAltresIngressosActivitatPròpia.Visible = False 'Ensure that dont display the detail panel
                Me.mAmpliat = False
                Exit Sub
            End If
        End If
        ' Reached on opening and on switching, because the close path has already exited.
        Me.pnlCompteAltresIngressosActivitatPròpia.Visible = True
        Me.mAnteriorPanel = Me.pnlCompteAltresIngressosActivitatPròpia.Name
        mLlargadaAnterior = mNovaLlargada
        ' Hides the other panel, so only this one stays visible after a switch.
        Me.zAmagarFms(mAnteriorPanel)

    End Sub

    Private Sub btnFiltratgeMúltipleCompteSubvencionsITrasnferènciesRebudes_Click(sender As System.Object, e As System.EventArgs) Handles btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Click
        ' This panel adds 27 beyond mLlargadaBase, so opening from compact adds 177 in height.
        mNovaLlargada = 27
        If Me.mAmpliat = False Then
            Me.Width = Me.Width + 130                               ' Add size to the command menu
            Me.Height = Me.Height + (Me.mLlargadaBase + mNovaLlargada) ' Added size taking into account there is the command panel, a detail panel and the data panel
            Me.mAmpliat = True
        Else
            ' Switching from the own-activity panel subtracts 0 and then adds 27.
            If Not IsNothing(mAnteriorPanel) And mAnteriorPanel <> Me.pnlCompteSubvencionsITrasnferènciesRebudes.Name Then
                ' NO és el panell ja obert
                Me.Height = Me.Height - mLlargadaAnterior
                Me.Height = Me.Height + mNovaLlargada
            Else
                ' És el panell ja obert
                Me.Width = Me.Width - 130
                ' Example: opened from compact, height grew by 177 and this takes back 177.
                Me.Height = Me.Height - (Me.mLlargadaBase + mLlargadaAnterior) 'Quanta size delete to the command menu
                Me.pnlCompteSubvencionsITrasnferènciesRebudes.Visible = False   'Ensure that dont display the detail panel
                Me.mAmpliat = False
                Exit Sub
            End If
        End If
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Visible = True
        Me.mAnteriorPanel = Me.pnlCompteSubvencionsITrasnferènciesRebudes.Name
        ' Remembered so that a later switch or close removes exactly these 27.
        mLlargadaAnterior = mNovaLlargada
        Me.zAmagarFms(mAnteriorPanel)
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the same size, drawn through a colour matrix. The source image is
    ''' not changed, and the callers replace the button image with the result.
    ''' </summary>
    Private Function resaltarImatge(ByVal imatgeOriginal As Image) As Bitmap
        Dim resultat As New Bitmap(imatgeOriginal.Width, imatgeOriginal.Height)
        Dim g As Graphics = Graphics.FromImage(resultat)
        ' The first three rows keep red, green and blue, the fourth halves alpha, and the last row
        ' adds 1 to blue on the 0 to 1 scale. Example: an opaque pixel (200, 100, 50, 255) becomes
        ' about (200, 100, 255, 128), with blue clamped at full, so the icon turns
        ' semi-transparent and bluish.
        Dim cm As New System.Drawing.Imaging.ColorMatrix(New Single()() _
        {
            New Single() {1, 0, 0, 0, 0},
            New Single() {0, 1, 0, 0, 0},
            New Single() {0, 0, 1, 0, 0},
            New Single() {0, 0, 0, 0.5, 0},  ' Canviant aquest valor es canvia la transparència de la imatge
            New Single() {0, 0, 1, 0, 1}
        })
        Dim ia As New System.Drawing.Imaging.ImageAttributes()
        ia.SetColorMatrix(cm)
        g.DrawImage(imatgeOriginal, New Rectangle(0, 0, imatgeOriginal.Width, imatgeOriginal.Height), 0, 0, imatgeOriginal.Width, imatgeOriginal.Height, GraphicsUnit.Pixel, ia)
        ' The Graphics and the ImageAttributes are disposed here; the returned bitmap belongs to
        ' the caller.
        g.Dispose()
        ia.Dispose()
        Return resultat
    End Function

    ''' <summary>
    ''' Resyncs both checked lists with the saved strings and highlights each filter button whose
    ''' list has any item checked. It returns no value and is called only for these effects.
    ''' </summary>
    Private Function carregarSettingsFMS()
        ' Si ja hi ha algo posat als settings carregarà els Check a la fms i canviar la imatges de la lupa si s'escau.

        ' AltresIngressosActivitatPròpia
        Dim valorSetting As String = GetSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia", "")
        ' Splitting on commas and then trimming lets "4100, 4000", the form the save buttons
        ' write, yield the codes 4100 and 4000. An empty setting gives a single empty entry.
        Dim nomsComptes() As String = valorSetting.Split(","c)
        Dim valorComptes() As String = nomsComptes.Select(Function(x) x.Trim()).ToArray

        For i As Integer = 0 To Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Count - 1
            ' An item is checked if its code appears anywhere in the saved codes. Example: with
            ' list 4000, 4100, 4200 and setting "4100, 4000", both 4000 and 4100 end up checked.
            If Array.IndexOf(valorComptes, Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items(i).ToString()) >= 0 Then
                Me.chkListBoxComptesAltresIngressosActivitatPròpia.SetItemChecked(i, True)
            Else
                Me.chkListBoxComptesAltresIngressosActivitatPròpia.SetItemChecked(i, False)
            End If
        Next i

        ' The "resaltada" tag prevents highlighting an already highlighted image, which would
        ' halve its alpha again. This method never removes a highlight, even when nothing is
        ' checked.
        If Me.chkListBoxComptesAltresIngressosActivitatPròpia.CheckedItems.Count > 0 And Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Tag <> "resaltada" Then
            Dim imatgeResamltada As Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image)
            Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image = imatgeResamltada
            Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Tag = "resaltada"
        End If


        ' SubvencionsITransferènciesRebudes
        valorSetting = GetSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes", "")
        ' Same steps for the subsidies list and its button.
        nomsComptes = valorSetting.Split(","c)
        valorComptes = nomsComptes.Select(Function(x) x.Trim()).ToArray

        For i As Integer = 0 To Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Count - 1
            If Array.IndexOf(valorComptes, Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items(i).ToString()) >= 0 Then
                Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.SetItemChecked(i, True)
            Else
                Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.SetItemChecked(i, False)
            End If
        Next i

        If Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.CheckedItems.Count > 0 And Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Tag <> "resaltada" Then
            Dim imatgeResamltada As Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image)
            Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image = imatgeResamltada
            Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Tag = "resaltada"
        End If

    End Function

    ''' <summary>
    ''' Hides every panel whose Name differs from panelName and leaves the named one as it is. Like
    ''' carregarSettingsFMS, it returns no value.
    ''' </summary>
    Private Function zAmagarFms(ByVal panelName As String)
        If Me.pnlCompteAltresIngressosActivitatPròpia.Name <> panelName Then
            Me.pnlCompteAltresIngressosActivitatPròpia.Visible = False
        End If
        If Me.pnlCompteSubvencionsITrasnferènciesRebudes.Name <> panelName Then
            Me.pnlCompteSubvencionsITrasnferènciesRebudes.Visible = False
        End If
    End Function

    ''' <summary>
    ''' Turns the checked items into the saved string, then closes the panel and shrinks the form.
    ''' </summary>
    Private Sub btnGuardarCompteAltresIngressosActivitatPròpia_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardarCompteAltresIngressosActivitatPròpia.Click
        Dim vcompte As String = ""
        Dim i As Integer
        Dim selectedCompte As Boolean = False

        'Si és el primer selecciona un compte es resalta la imatge de la tecla F9
        For i = 0 To Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Count - 1
            If Me.chkListBoxComptesAltresIngressosActivitatPròpia.GetItemChecked(i) = True Then
                selectedCompte = True
                If Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Tag = "" Then
                    Dim imatgeResamltada As Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image)
                    Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image = imatgeResamltada
                    Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        ' Genera el text amb els valors separats per coma de tots els comptes que s'han triat.
        i = 0
        ' Items are joined with ", " and nothing follows the last one. For example, checked 4000
        ' and 4100 give "4000, 4100", the form that carregarSettingsFMS splits again.
        If selectedCompte Then
            For Each item In Me.chkListBoxComptesAltresIngressosActivitatPròpia.CheckedItems
                If i = Me.chkListBoxComptesAltresIngressosActivitatPròpia.CheckedItems.Count - 1 Then
                    vcompte += item
                Else
                    vcompte += item & ", "
                End If
                i += 1
            Next
            Me.txtAltresIngressosActivitatPropia.Text = vcompte
            SaveSetting(Application.ProductName, "ComptesIngressos", "CompteAltresIngressosActivitatPròpia", Me.txtAltresIngressosActivitatPropia.Text)
        Else
            ' With nothing checked, the button gets its resource image back and the tag is cleared
            ' so that a later save can highlight it again. The text box is emptied and made
            ' editable, but the setting itself is not written here.
            Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Tag = ""
            Me.txtAltresIngressosActivitatPropia.ReadOnly = False
            Me.txtAltresIngressosActivitatPropia.Text = ""
        End If

        ' Height is set to mLlargadaBase itself rather than reduced by it, so the form ends 150
        ' high whatever its height was; width loses the 130 added when the panel opened.
        Me.pnlCompteAltresIngressosActivitatPròpia.Visible = False
        Me.Width = Me.Width - 130  'Quanta size delete to the command panel
        Me.Height = Me.mLlargadaBase
        ' With mAmpliat False, the next filter click opens from compact; mAnteriorPanel and
        ' mLlargadaAnterior keep their values.
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' Same steps as the own-activity save button, for the subsidies list, button and text box.
    ''' </summary>
    Private Sub btnGuardarCompteSubvencionsITrasnferènciesRebudes_Click(sender As System.Object, e As System.EventArgs) Handles btnGuardarCompteSubvencionsITrasnferènciesRebudes.Click
        Dim vcompte As String = ""
        Dim i As Integer
        Dim selectedCompte As Boolean = False

        'Si és el primer selecciona un compte es resalta la imatge de la tecla F9
        For i = 0 To Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Count - 1
            If Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.GetItemChecked(i) = True Then
                selectedCompte = True
                If Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Tag = "" Then
                    Dim imatgeResamltada As Bitmap = resaltarImatge(Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image)
                    Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image = imatgeResamltada
                    Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Tag = "resaltada"
                End If
                Exit For
            End If
        Next

        ' Genera el text amb els valors separats per coma de tots els comptes que s'han triat.
        i = 0
        If selectedCompte Then
            For Each item In Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.CheckedItems
                If i = Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.CheckedItems.Count - 1 Then
                    vcompte += item
                Else
                    vcompte += item & ", "
                End If
                i += 1
            Next
            Me.txtSubvencionsITransferenciesRebudes.Text = vcompte
            SaveSetting(Application.ProductName, "ComptesIngressos", "CompteSubvencionsITransferènciesRebudes", Me.txtSubvencionsITransferenciesRebudes.Text)
        Else
            Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image = My.Resources.multilple
            Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Tag = ""
            Me.txtSubvencionsITransferenciesRebudes.ReadOnly = False
            Me.txtSubvencionsITransferenciesRebudes.Text = ""
        End If

        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Visible = False
        Me.Width = Me.Width - 130  'Quanta size delete to the command panel
        Me.Height = Me.mLlargadaBase
        Me.mAmpliat = False

    End Sub

    ''' <summary>
    ''' Loads every ComCodi from the Comptes table and adds each distinct non-null code, in sorted
    ''' order, to both checked lists.
    ''' </summary>
    Private Sub zOmplirFms()
        Dim Conn As OleDb.OleDbConnection
        Conn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
        Conn.Open()
        '
        Dim Da As OleDb.OleDbDataAdapter
        Dim SQL As String
        Dim Dt As DataTable
        SQL = "SELECT ComCodi FROM Comptes"
        Da = New OleDb.OleDbDataAdapter(SQL, Conn)
        Dt = New DataTable()
        ' The Finally disposes the connection whether Fill succeeds or throws; the rows are
        ' already held in Dt afterwards.
        Try
            Da.Fill(Dt)
        Finally
            Conn.Dispose()
        End Try
        '
        Dim pka(0) As DataColumn
        pka(0) = Dt.Columns("ComCodi")
        ' Setting the primary key makes ComCodi unique and non-null in Dt, so a table with
        ' duplicate or null codes throws here, and Me_Load reports the error.
        Dt.PrimaryKey = pka
        '
        Dim dataAccounts As EnumerableRowCollection(Of DataRow) = Dt.AsEnumerable()
        ' Field(Of String) gives Nothing for a null value, and the loops below skip such values.
        Dim accountsI As List(Of String) = dataAccounts.Select(Function(x) x.Field(Of String)("ComCodi")).Distinct.ToList()
        ' The lists show the codes in sorted order.
        accountsI.Sort()

        For Each account As String In accountsI
            If Not IsNothing(account) Then
                ' Codes are added only when absent, so a second call does not duplicate items.
                If Not Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Contains(account) Then
                    Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Add(account)
                End If
            End If
        Next

        For Each account As String In accountsI
            If Not IsNothing(account) Then
                If Not Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Contains(account) Then
                    Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Add(account)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sets every item to the state of the select-all box. Nothing is saved until the panel's save
    ''' button builds the string.
    ''' </summary>
    Private Sub chkSeleccionaTotsComptesAltresIngressosActivitatPròpia_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.CheckedChanged
        If Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.Checked = False Then
            For i = 0 To Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Count - 1
                Me.chkListBoxComptesAltresIngressosActivitatPròpia.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To Me.chkListBoxComptesAltresIngressosActivitatPròpia.Items.Count - 1
                Me.chkListBoxComptesAltresIngressosActivitatPròpia.SetItemChecked(i, True)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same for the subsidies list.
    ''' </summary>
    Private Sub chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.CheckedChanged
        If Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.Checked = False Then
            For i = 0 To Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Count - 1
                Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.SetItemChecked(i, False)
            Next
        Else
            For i = 0 To Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Items.Count - 1
                Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.SetItemChecked(i, True)
            Next
        End If
    End Sub
End Class
