Option Strict Off

Imports System.Windows.Forms

Public Class frmRecents

#Region "Declaracions generals"

    Private mPrimeraActivació As Boolean    'indica que encara no s'ha executat mai el Form_Activate i, per tant, es tracta de la primera vegada

#End Region

#Region "Esdeveniments"

    '
    '   DESCRIPCIÓ :    Es dona quan el formulari s'activa per primera vegada
    '
    '   PARAMETRES :    (els de les plantilles VB)
    '
    '   RETORN :        res
    '
    Private Sub frmRecents_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        '   Es fa abans de tornar a l'estat normal
        If mPrimeraActivació Then
            mPrimeraActivació = False
        End If

    End Sub


    Private Sub frmRecents_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        dgv.Columns.Clear()
        dgv.Rows.Clear()

    End Sub

    Private Sub frmRecents_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            mPrimeraActivació = True

            'ToolTips d'aquest formulari
            Dim myToolTip As ToolTip = New System.Windows.Forms.ToolTip()
            myToolTip.AutoPopDelay = 5000
            myToolTip.InitialDelay = 0
            myToolTip.ReshowDelay = 500
            myToolTip.ShowAlways = True
            myToolTip.SetToolTip(btnAmunt, "Moure la línia cap amunt")
            myToolTip.SetToolTip(btnAvall, "Moure la línia cap avall")
            myToolTip.SetToolTip(btnEliminar, "Eliminar la línia")

            'Traduccions
            If pbIdiomaActual <> "CA" Then

                ' The designer texts are Catalan, so translation runs only for other languages.
                Me.Text = Trad(Me.Tag, Me.Text)

                myToolTip.SetToolTip(btnAmunt, "Mover la línea hacia arriba")
                myToolTip.SetToolTip(btnAvall, "Mover la línea hacia abajo")
                myToolTip.SetToolTip(btnEliminar, "Eliminar la línea")

                Dim xControl
                For Each xControl In Me.Controls
                    'la propietat 'tag' dels controls em serveix per emmagatemar l'identificador de la paraula, com passa al fitxer de paraules, a tot arreu salvó que sigui un control sense text
                    If xControl.tag <> "" Then
                        xControl.text = Trad(xControl.tag, xControl.text)
                    End If
                Next

            End If

            ' This needs pbfrmMenúGeneral to be set already, because the window opens 50 pixels
            ' below and right of it.
            Me.Top = pbfrmMenúGeneral.Top + 50
            Me.Left = pbfrmMenúGeneral.Left + 50

            With dgv

                ' Read-only with no new rows, so the list changes only through the buttons.
                .ReadOnly = True
                .Columns.Clear()
                .ColumnHeadersVisible = False
                .RowHeadersVisible = False
                .Rows.Clear()
                .RowTemplate.Height = 38

                .ColumnCount = 2
                .AllowUserToAddRows = False

                .Columns(0).Name = "Recent"
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                .Columns(1).Name = "Camí"
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            Call zCarregar(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

#Region "Codi"

    '
    '   DESCRIPCIÓ :    carrega la llista, i col·loca el cursor en una línia determinada
    '
    Private Sub zCarregar(ByVal xPosició As Byte)

        Dim i As Byte

        Try

            dgv.Rows.Clear()
            ' The grid is rebuilt from pbClsRecentsMenú.Recents on every change, so grid row i
            ' always shows Recents(i). The first column is the 1-based position, for example row 0
            ' shows 1.
            For i = 0 To UBound(pbClsRecentsMenú.Recents)
                dgv.Rows.Add(i + 1, pbClsRecentsMenú.Recents(i))
            Next

            ' xPosició must be an existing row index; any error here or in the reload is caught
            ' and shown in a message box rather than propagated.
            dgv.CurrentCell = dgv.Item(0, xPosició)
            btnAmunt.Enabled = (dgv.CurrentCell.RowIndex > 0)
            btnAvall.Enabled = (dgv.CurrentCell.RowIndex < dgv.Rows.Count - 1)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnAmunt_Click(sender As Object, e As EventArgs) Handles btnAmunt.Click

        Dim xRegPosició As Byte

        If IsNothing(dgv.CurrentRow) Then Exit Sub

        'posició actual
        xRegPosició = dgv.CurrentRow.Index
        ' The first row cannot move up. After Pujar the selection follows the item to the row
        ' above.
        If xRegPosició <= 0 Then Exit Sub

        'mou el registre
        pbClsRecentsMenú.Pujar(xRegPosició)

        'vista prèvia de la modificació del registre
        zCarregar(xRegPosició - 1)

    End Sub

    Private Sub btnAvall_Click(sender As Object, e As EventArgs) Handles btnAvall.Click

        Dim xRegPosició As Byte

        If IsNothing(dgv.CurrentRow) Then Exit Sub

        'posició actual
        xRegPosició = dgv.CurrentRow.Index
        ' The last row cannot move down. After Baixar the selection follows the item to the row
        ' below.
        If xRegPosició >= dgv.Rows.Count - 1 Then Exit Sub

        'mou el registre
        pbClsRecentsMenú.Baixar(xRegPosició)

        'vista prèvia de la modificació del registre
        zCarregar(xRegPosició + 1)

    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim xRegPosició As Byte

        If IsNothing(dgv.CurrentRow) Then Exit Sub

        'posició actual
        xRegPosició = dgv.CurrentRow.Index

        'elimina el registre
        pbClsRecentsMenú.Eliminar(xRegPosició)

        'vista prèvia de la modificació del registre
        zCarregar(xRegPosició)

    End Sub

    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click

        ' Pujar, Baixar and Eliminar already act on pbClsRecentsMenú as the buttons are clicked.
        ' Only a Yes here calls Desar and then Mostrar; either answer closes the form.
        If MsgBox(Trad(1075.039, "Voleu desar els canvis ?"), vbYesNo) = MsgBoxResult.Yes Then
            pbClsRecentsMenú.Desar()
            pbClsRecentsMenú.Mostrar()
        End If

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

#End Region

    Private Sub dgv_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellEnter

        ' These keep the up and down buttons disabled on the first and last rows, matching the
        ' guards in their click handlers.
        btnAmunt.Enabled = (dgv.CurrentCell.RowIndex > 0)
        btnAvall.Enabled = (dgv.CurrentCell.RowIndex < dgv.Rows.Count - 1)

    End Sub

End Class
