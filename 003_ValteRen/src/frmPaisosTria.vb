' A country picker dialog. On load it translates captions and fills a DataTable with each
' country's code, number and name, taking the name column by the current language. It binds that
' table read-only to the grid and positions it on the code already held in pbTriat. Typing in the
' search box filters the view. Accepting by button, double-click or Enter writes the chosen code
' and name to pbTriat and pbTriatDescripció before closing, while Cancel empties pbTriat.
Option Explicit On
Public Class frmPaisosTria
    Dim mSelect As String
    Dim mAdapt As OleDb.OleDbDataAdapter
    Dim mTable As DataTable
    ''' <summary>
    ''' One-element array because DataTable.PrimaryKey takes an array of columns.
    ''' </summary>
    Dim mPrimaryKeys(0) As DataColumn
    ''' <summary>
    ''' Index of the grid row in the default view, or -1 when Find misses.
    ''' </summary>
    Dim mFilaGrid As Integer
    Private Sub frmPaisosTria_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub frmPaisosTria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Tag holds a translation key, and Trad's result replaces the current caption.
        If Me.Tag <> "" Then
            Me.Text = Trad(Me.Tag, Me.Text, False)
        End If
        ' Only direct children of the form are visited, not controls nested inside containers.
        For Each txb In Me.Controls
            If txb.tag <> "" Then
                txb.text = Trad(txb.tag, txb.text, False)
            End If
        Next

        'CERCA
        txtBusca.Text = ""

        ' CA and AN read the Catalan names, every other language reads the Spanish ones; the alias
        ' xPaiNom lets the grid, the filter and xAcceptar use one column name.
        If pbIdiomaActual = "CA" Or pbIdiomaActual = "AN" Then
            mSelect = "Select PaiCodi, PaiNúmero, PaiNomCA as xPaiNom from Paisos Order by PaiCodi"
        Else
            mSelect = "Select PaiCodi, PaiNúmero, PaiNomES as xPaiNom from Paisos Order by PaiCodi"
        End If
        mAdapt = New OleDb.OleDbDataAdapter(mSelect, GwMissatges.Conexió)
        mTable = New DataTable
        mAdapt.Fill(mTable)
        mPrimaryKeys(0) = mTable.Columns("PaiCodi")
        mTable.PrimaryKey = mPrimaryKeys
        ' DefaultView.Find searches on the sort key, so this sort is what lets the Find below
        ' match on PaiCodi.
        mTable.DefaultView.Sort = "PaiCodi"
        With dgv1
            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DataSource = mTable
            .RowHeadersWidth = 25
            .EnableHeadersVisualStyles = False
            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Navy
        End With
        With dgv1.Columns("PaiCodi")
            .HeaderText = "Cod."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgv1.Columns("PaiNúmero")
            .HeaderText = "Num."
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgv1.Columns("xPaiNom")
            .HeaderText = Trad(29, "Nom", True)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Establecemos el foco sobre la fila actual
        mFilaGrid = mTable.DefaultView.Find(pbTriat)
        ' The view is still unfiltered here, so its index is also the grid row index.
        If mFilaGrid >= 0 Then dgv1.CurrentCell = dgv1.Item(0, mFilaGrid)

        txtBusca.Focus()

    End Sub
    Private Sub btnAcceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        xAcceptar()
    End Sub
    Private Sub xAcceptar()
        Dim mError As String
        Try
            ' With no current row, for example when the filter matches nothing, pbTriat keeps its
            ' old value and the form still closes.
            If IsNothing(dgv1.CurrentRow) = False Then
                pbTriat = dgv1.CurrentRow.Cells("PaiCodi").Value
                pbTriatDescripció = dgv1.CurrentRow.Cells("xPaiNom").Value
            End If
            Me.Close()
        Catch ex As Exception
            mError = "xAcceptar" & fCR(1) & ex.Message
            MsgBox(mError, vbExclamation + vbOKOnly)
        End Try
    End Sub
    Private Sub dgv1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv1.CellDoubleClick
        xAcceptar()
    End Sub
    Private Sub dgv1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Stops the grid from also handling Enter and moving to the next row before the
            ' selection is read.
            e.SuppressKeyPress = True
            xAcceptar()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        pbTriat = ""
        Me.Close()
    End Sub

    Private Sub txtBusca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusca.TextChanged
        If txtBusca.Text = "" Then
            mTable.DefaultView.RowFilter = Nothing
        Else
            Dim mBusca As String = xEscapaFiltre(txtBusca.Text)
            ' Names match anywhere and codes match only as a prefix: "ES" gives "xPaiNom like
            ' '%ES%' Or PaiCodi like 'ES%'".
            mTable.DefaultView.RowFilter = "xPaiNom like '%" & mBusca & "%' Or PaiCodi like '" & mBusca & "%'"
        End If
    End Sub

    ''' <summary>
    ''' Quotes are doubled so the filter string literal stays closed, and brackets, * and % are
    ''' wrapped in brackets so they match literally: "a%b" becomes "a[%]b".
    ''' </summary>
    Private Function xEscapaFiltre(ByVal pText As String) As String
        Dim mResult As New System.Text.StringBuilder
        For Each c As Char In pText
            Select Case c
                Case "'"c
                    mResult.Append("''")
                Case "["c, "]"c, "*"c, "%"c
                    mResult.Append("[" & c & "]")
                Case Else
                    mResult.Append(c)
            End Select
        Next
        Return mResult.ToString
    End Function
End Class
