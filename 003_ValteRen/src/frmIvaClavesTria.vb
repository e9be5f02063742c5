Imports System.Windows.Forms

''' <summary>
''' Pick-list of VAT keys. The caller puts the code to highlight in pbTriat. Accept writes the
''' chosen code and name back to pbTriat and pbTriatDescripció. Cancel leaves both as they were.
''' </summary>
Public Class frmIvaClavesTria
    Private mPrimeraActivació As Boolean
    '--------------------------------------------------------------------------
    ' Form_Activated: primera activació i reactivacions
    '--------------------------------------------------------------------------
    Private Sub frmClavesIvaTria_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If mPrimeraActivació Then                                             ' aquí s'executarà sempre que s'activi el form (a vegades no caldrà),
            mPrimeraActivació = False                                        ' per això controlem que només s'executi la 1a vegada
            '
            ' control de mostrar fila en grid
            If pbTriat <> "" Then                                            ' si hi havia un codi de conta a destacar (p.ex. perquè venim dels Favorits)
                For Each Fila As DataGridViewRow In dgv1.Rows
                    ' Only the passed code is upper-cased, so a match needs ClaveCodi stored in
                    ' upper case. With no match the grid stays on its first row.
                    If Fila.Cells("ClaveCodi").Value = UCase(pbTriat) Then
                        ' The current cell must be in a visible column, and Load hides column 0,
                        ' so the row is selected through ClaveNom.
                        dgv1.CurrentCell = Fila.Cells("ClaveNom")
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub frmClavesIvaTria_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)
        Catch ex As Exception
            MsgBox(Me.Name & "_FormClosing" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub frmClavesIvaTria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mPrimeraActivació = True
        '
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, Me.Width, Me.MinimumSize.Width, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, Me.Height, Me.MinimumSize.Height, pbYmax)
        '
        With dgv1
            ' The columns below are set by position: column 0 is hidden and column 1 widened, so
            ' the table's column order matters.
            .DataSource = GwMissatges.TaulaClavesIVA                         ' la taula que necessitem ja està ordenada
            .ColumnHeadersVisible = False
            .Columns(0).Visible = False
            .Columns(1).Width = 400
        End With
        '
    End Sub
    '--------------------------------------------------------------------------
    ' zAcceptar
    '--------------------------------------------------------------------------
    Sub zAcceptar()
        Try
            If Not IsNothing(dgv1.CurrentRow) Then
                ' If reading a cell throws, Close is skipped and the form stays open.
                pbTriat = dgv1.CurrentRow.Cells("ClaveCodi").Value           ' Valor retornat al formulari que ha cridat a GIR_Navega (hi ha un evnt OnClose)
                pbTriatDescripció = dgv1.CurrentRow.Cells("ClaveNom").Value           ' Valor retornat al formulari que ha cridat a GIR_Navega (hi ha un evnt OnClose)
            End If
            Close()
        Catch ex As Exception
            MsgBox("xAcceptar" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT CLICK
    '-----------------------------------------------------------------------
    Private Sub btnAcceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAcceptar.Click
        zAcceptar()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT CLICK
    '-----------------------------------------------------------------------
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Close()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT DOUBLECLICK
    '-----------------------------------------------------------------------
    Private Sub dgv1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        zAcceptar()
    End Sub
    '-----------------------------------------------------------------------
    ' EVENT KEYDOWN PER CAPTURAR RETURN
    '-----------------------------------------------------------------------
    Private Sub dgv1_KeyDown(sender As Object, e As KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the key as handled so the grid does not also move down a row.
            e.SuppressKeyPress = True
            zAcceptar()
        End If
        ' Escape in the grid goes through the Cancel path, leaving pbTriat unchanged.
        If e.KeyCode = Keys.Escape Then btnCancelar_Click(Nothing, Nothing)
    End Sub

End Class
