' Runs the open and close lifecycle of the entry form. On load it restores the saved position and
' size, translates menus, controls and toolstrip tooltips through Trad, and fills the period
' combos. When the form is first shown it applies read-only mode, loads the header and current
' entry, and moves BS_AssentCap to match. On closing it offers to delete provisional lines,
' renumbers the rest, saves geometry and closes mConn. mPrimeraActivació is set in Me_Load and
' cleared by the first Activated event.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class frmAssentamentFitxa
    Inherits System.Windows.Forms.Form

    Private Sub frmAssentamentFitxa_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Activated fires every time the form regains focus; only the first one is singled
            ' out, by clearing the flag Me_Load set, and later ones do nothing.
            If mPrimeraActivació Then
                mPrimeraActivació = False
            Else
            End If
        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
        End Try
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            ' Or evaluates both operands; either form-level or company-level consultation mode
            ' locks editing before any data is loaded.
            If mModeConsulta Or LaActual.OpcióNomésConsulta Then zBloquejarModificacions(True)

            ' carregar assentaments 
            zCarregarAssenCap()
            '
            zCarregar()

            ' BindingSource positions are zero-based while entry numbers start at 1, so entry 5
            ' selects position 4; an empty or non-numeric number makes Convert throw, which ends
            ' up in the message box below.
            BS_AssentCap.Position = Convert.ToInt32(txtAscNúmero.Text) - 1

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
        End Try
    End Sub

    Private Sub zCarregar()
        ' carregar assentaments
        zCarregarAssentament()

        ' The lock applies only when a block date is set; entries dated on or before it become
        ' read-only and the label shows that date.
        If LaActual.DataBloqueig <> pbDataBuida Then
            If mClsAssentCap.AscData <= LaActual.DataBloqueig Then
                lblDataBloqueig.Text = Trad("Data de bloqueig{ES}Fecha de bloqueo", "", False) & ": " & LaActual.DataBloqueig
                lblDataBloqueig.Visible = True
                zBloquejarModificacions(True)
            End If
        End If

    End Sub
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim lblnLíniesProvisionals As Boolean

        Try

            ' si hi ha linies provisionals 
            lblnLíniesProvisionals = False
            For Each dgv As DataGridViewRow In dgv1.Rows
                ' Concatenating with "" turns a missing cell value into an empty string, so only
                ' an explicit "0" marks a provisional line; the scan stops at the first one.
                If dgv.Cells("AsdTipus").Value & "" = "0" Then lblnLíniesProvisionals = True : Exit For
            Next

            ' buscar alguna filera dins el grid q estigui provisional
            If lblnLíniesProvisionals Then
                ' Any answer other than Yes cancels the close, keeping the form open with its
                ' provisional lines.
                e.Cancel = MsgBox(Trad(1352.001, "Ep! hi ha línies provisionals. Voleu esborrar-les abans de sortir ?", False), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes
            End If

            If Not e.Cancel Then

                If lblnLíniesProvisionals Then
                    dgv1.DataSource = Nothing

                    ' esborrar totes les linies provisionals 
                    For Each dtr As DataRow In mGridTable.Rows
                        If dtr("AsdTipus") & "" = "0" Then
                            ' Each provisional row is deleted by its detail id and line number;
                            ' the renumbering that follows closes the gaps left in the line
                            ' sequence.
                            mClsAssentCap.EliminarAsdLinia(dtr("AsdIdDet"), dtr("AsdLínia"), False, Nothing)
                        End If
                    Next

                    ' renumerar 
                    mClsAssentCap.RenumerarLiniesDetall(LaActual, mClsAssentCap.AscIdCap, Nothing)
                End If

                ' desar mides i posició del formulari
                FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

                ' The connection is released only when the close goes ahead, so a cancelled close
                ' leaves it usable.
                If mConn.State = ConnectionState.Open Then
                    mConn.Close()
                    mConn.Dispose()
                End If
            End If

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
        End Try
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim _menuItem As System.Windows.Forms.ToolStripMenuItem

        Dim _toolstripItemFill As ToolStripItem

        ' Flags are reset first; mFormLoaded becomes True only at the end, so it stays False if
        ' anything below throws.
        mPrimeraActivació = True
        mFormLoaded = False
        mFormClosing = False
        pbValidacióPredefContínua = False

        Try

            ' Each saved value is read with a default and limits; top and left are capped at three
            ' quarters of pbYmax and pbXmax, width and height bounded by MinimumSize and
            ' pbfrmMenúGeneral.
            Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
            Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
            Me.Width = FormSettingWidth(Me.Name, Size.Width, MinimumSize.Width, pbfrmMenúGeneral.Width)
            Me.Height = FormSettingHeight(Me.Name, Size.Height, MinimumSize.Height, pbfrmMenúGeneral.Height)

            Me.Text = Trad(Me.Tag, Me.Text, True)

            ' canviar textos del menú
            For Each _menuItem In MenuStrip1.Items

                If Not IsNothing(_menuItem.Tag) Then _menuItem.Text = Trad(_menuItem.Tag, _menuItem.Text, True)
                If _menuItem.HasDropDownItems Then
                    For Each control As Object In _menuItem.DropDownItems

                        If Not IsNothing(control.Tag) Then control.Text = Trad(control.Tag, control.Text, True)
                        ' Only three menu levels are translated; separators are skipped by name
                        ' prefix before their drop-down items are examined.
                        If Microsoft.VisualBasic.Left(control.Name, 18) <> "ToolStripSeparator" Then
                            If control.HasDropDownItems Then
                                For Each jj As ToolStripMenuItem In control.DropDownItems
                                    If Not IsNothing(jj.Tag) Then jj.Text = Trad(jj.Tag, jj.Text, True)
                                Next
                            End If
                        End If
                    Next

                End If
            Next

            ' controls
            For Each cntrl As Object In Controls
                If cntrl.tag <> "" Then cntrl.text = Trad(cntrl.tag, cntrl.text, False)
                ' Only top-level controls and the children of controls whose name starts with
                ' "grp" are translated; deeper nesting keeps its design-time text.
                If LCase(Microsoft.VisualBasic.Left(cntrl.name, 3)) = "grp" Then
                    For Each cntrlGrp As Object In cntrl.Controls
                        If cntrlGrp.tag <> "" Then cntrlGrp.text = Trad(cntrlGrp.tag, cntrlGrp.text, False)
                    Next
                End If
            Next

            ' ToolStrips
            For Each _toolstripItemFill In BN_AssentCap.Items : _toolstripItemFill.ToolTipText = Trad(_toolstripItemFill.Tag, _toolstripItemFill.Text, False) : Next
            ' Both navigators get tooltips built from each item's Tag, with its Text as fallback.
            For Each _toolstripItemFill In BN_DGV.Items : _toolstripItemFill.ToolTipText = Trad(_toolstripItemFill.Tag, _toolstripItemFill.Text, False) : Next

            mnuAssentamentEliminar.Image = tsbtnAssentamentEliminar.Image
            mnuAssentamentNou.Image = tsbtnAssentamentNou.Image
            mnuLíniaEliminar.Image = tsbtnLíniaEliminar.Image
            mnuLíniaInsertar.Image = tsbtnLíniaInsertar.Image
            mnuLíniaModificar.Image = tsbtnLíniaModificar.Image
            mnuLíniaMoure.Image = tsbtnLíniaMoure.Image
            mnuLíniaNova.Image = tsbtnLíniaNova.Image

            ' The opening combo offers periods 0 and 1, the closing combo periods 12 and 13 with
            ' the group 6 and 7 regularisation between them, and both share one screen location.
            ComboObertura.Items.Add(LaActual.Periodes(0))
            ComboObertura.Items.Add(LaActual.Periodes(1))
            ComboTancament.Items.Add(LaActual.Periodes(12))
            ComboTancament.Items.Add(Trad(4200.001, "regul. grups 6 i 7", False))
            ComboTancament.Items.Add(LaActual.Periodes(13))
            ComboTancament.Location = ComboObertura.Location

            ' The cost-centre name fields appear only when the cost option is enabled.
            lblNomCentre.Visible = LaActual.OpcióCostos
            txtNomCentre.Visible = LaActual.OpcióCostos

            mFormLoaded = True

        Catch ex As Exception
            MsgBox(Me.Name & " - " & System.Reflection.MethodInfo.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally

        End Try
    End Sub

End Class
