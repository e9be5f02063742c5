''' <summary>
''' Shows a pick list of rental-situation codes from GwMissatges.TaulaArrendSituacions and returns
''' the chosen code and name through the shared pbTriat and pbTriatDescripció. The window's saved
''' position and size are restored on Load and saved on FormClosing. On the first activation the
''' grid moves to the row whose code matches the current pbTriat. The accept button, a double-click
''' and Enter all end in zAcceptar, which copies the current row and closes. Cancel and Escape close
''' the form and leave both shared values as they were.
''' </summary>
Public Class frmIvaArrendamentSituacióTria
    ''' <summary>
    ''' Set to True in Load and cleared on the first Activated, so the grid moves to the previous
    ''' choice only once and not each time the window regains focus.
    ''' </summary>
    Dim mPrimeraActivació As Boolean

#Region "Form"
    Private Sub frmIvaArrendamentSituacióTria_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivació Then
            mPrimeraActivació = False

            If pbTriat <> "" Then
                ' Situar al codi triat
                For Each Item As DataGridViewRow In dgv1.Rows
                    ' Only pbTriat is uppercased, so a match needs the code stored in the table to
                    ' be uppercase as well.
                    If Item.Cells("ArrendSitCodi").Value = UCase(pbTriat) Then
                        ' Setting CurrentCell also changes CurrentRow, which is the row zAcceptar
                        ' reads.
                        dgv1.CurrentCell = Item.Cells("ArrendSitNom")
                        Exit For
                    End If
                Next
            End If

        End If
    End Sub

    Private Sub frmIvaArrendamentSituacióTria_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '# Posició i mida del formulari
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub frmIvaArrendamentSituacióTria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mPrimeraActivació = True

        ' Propietats del formulari des del Setting
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)

        ' DataGridView
        With dgv1
            .DataSource = GwMissatges.TaulaArrendSituacions

            .ColumnHeadersVisible = False
            ' Index 0 is taken as the code column and index 1 as the name column.
            .Columns(0).Width = 25
            .Columns(1).Width = 400

        End With
    End Sub
#End Region

#Region "Accions comunes"
    Sub zAcceptar()
        Try
            ' Acceptar la selecció
            If Not IsNothing(dgv1.CurrentRow) Then
                pbTriat = dgv1.CurrentRow.Cells("ArrendSitCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("ArrendSitNom").Value
            End If


            ' Tancar
            Me.Close()

        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "Controls"
    Private Sub btnAcceptar_Click(sender As Object, e As EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        zAcceptar()
    End Sub

    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid's own Enter handling from moving to the next row before zAcceptar
            ' reads CurrentRow.
            e.SuppressKeyPress = True
            zAcceptar()
        End If
        If e.KeyCode = Keys.Escape Then btnCancelar_Click(Nothing, Nothing)
    End Sub
#End Region

End Class
