''' <summary>
''' Edits a note string that mixes free text with document-link lines, each starting with "#link#".
''' When the form is shown, pbTriatNota is split in two: the text goes into txtNota and each link
''' becomes one row of DGV1. On exit, btnSortir_Click joins them back, with the text first and one
''' "#link#" line per non-blank row, and writes the result to pbTriatNota. Links may hold the
''' "#actual#" placeholder in place of LaActual.CarpetaUbicació; btnExplorar_Click can insert it and
''' btnVisualitzar_Click expands it before opening the file.
''' </summary>
Public Class frmAssentamentEditNota

    ''' <summary>
    ''' Prepara el formulari
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAssentamentEditNota_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Configurar la graella de documents vinculats

        With DGV1
            .ColumnCount = 1
            .EnableHeadersVisualStyles = False
            .ColumnHeadersHeight = 18
            .ColumnHeadersVisible = True
            .RowTemplate.Height = 18
            ' Rows come only from parsing or from browsing, and no empty new-row line is counted,
            ' so Rows.Count in the Shown handler equals the number of links found.
            .AllowUserToAddRows = False
        End With

        With DGV1.Columns(0)
            ' btnVisualitzar_Click reads the cell by this column name.
            .Name = "Link"
            .HeaderText = "Link"
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Format = "0"
            .Width = 500
            .ReadOnly = True
        End With
    End Sub

    ''' <summary>
    ''' Mostra l'assentament
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAssentamentEditNota_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Text
        txtNota.Text = zExtreuNotaText(pbTriatNota)

        ' Els documents vinculats
        zExtreuDocuments(pbTriatNota)
        ' Opens the second tab only when the note held at least one link.
        If DGV1.Rows.Count = 0 Then
            TabControl1.SelectedIndex = 0
        Else
            TabControl1.SelectedIndex = 1
        End If

    End Sub


    ''' <summary>
    ''' Retorna el text de la nota declarades (les posicions que no són documents)
    ''' </summary>
    ''' <param name="xNota"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function zExtreuNotaText(ByVal xNota As String) As String

        Dim xResultat As String
        Dim xPas As String = xNota & ""
        Dim Latitut As Integer

        xResultat = ""

        Do While Len(xPas) > 0

            ' Each link runs from its marker up to the next line feed, and that whole span is
            ' dropped from the text.
            Latitut = InStr(xPas, "#link#")

            If Latitut = 0 Then
                xResultat = xResultat & xPas
                xPas = ""
            Else
                If Latitut > 1 Then
                    xResultat = xResultat & Strings.Left(xPas, Latitut - 1)
                    xPas = Mid(xPas, Latitut)
                End If

                Latitut = InStr(xPas, vbLf)
                ' Steps back one character when the line ends in CR+LF, so the line break itself
                ' stays in the text. Example: "abc#link#x.pdf" & vbCrLf & "def" gives "abc" &
                ' vbCrLf & "def".
                If Latitut > 1 AndAlso Mid(xPas, Latitut - 1, 1) = vbCr Then Latitut = Latitut - 1
                If Latitut = 0 Then
                    xPas = ""
                Else
                    ' The remainder begins at the kept line break, which is copied to the result
                    ' on the next pass.
                    xPas = Mid(xPas, Latitut) & ""
                End If
            End If

        Loop

        zExtreuNotaText = xResultat

    End Function

    ''' <summary>
    ''' Omple la graella de documents
    ''' </summary>
    ''' <param name="xNota"></param>
    ''' <remarks></remarks>
    Public Sub zExtreuDocuments(ByVal xNota As String)

        Dim xPas As String = xNota & ""
        Dim xLink As String
        Dim Latitut As Integer
        Dim mlatitut As Integer
        Dim iReg2 As Integer = 0

        ' El document
        Do While Len(xPas) > 0

            Latitut = InStr(xPas, "#link#")
            If Latitut = 0 Then
                xPas = ""
            Else
                xPas = Mid(xPas, Latitut)
                ' A link with no following line feed runs to the end of the note.
                mlatitut = InStr(xPas, vbLf)
                If mlatitut = 0 Then
                    xLink = xPas
                    xPas = ""
                Else
                    xLink = Strings.Left(xPas, mlatitut - 1)
                    xPas = Mid(xPas, mlatitut) & ""
                End If

                ' Strips the marker and any CR or LF, leaving only the path shown in the grid.
                xLink = Replace(xLink, vbLf, "")
                xLink = Replace(xLink, vbCr, "")
                xLink = Replace(xLink, "#link#", "")

                DGV1.Rows.Add(xLink)
                iReg2 = iReg2 + 1
            End If

        Loop


    End Sub


    Private Sub btnSortir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortir.Click

        Dim X As String
        Dim R As DataGridViewRow


        X = txtNota.Text

        ' Leading and trailing CR/LF are trimmed because parsing leaves the break that came before
        ' a link in the text. Example: saving "abc" with link a.pdf gives "abc" & vbCrLf &
        ' "#link#a.pdf"; reopening yields text "abc" & vbCrLf. Without this trim, breaks would
        ' pile up on each save.
        Do While (Strings.Left(X, 1) = vbCr Or Strings.Left(X, 1) = vbLf) And Len(X) > 0
            X = Mid(X, 2)
        Loop

        Do While (Strings.Right(X, 1) = vbCr Or Strings.Right(X, 1) = vbLf) And Len(X) > 0
            X = Strings.Left(X, Len(X) - 1)
        Loop

        For Each R In DGV1.Rows
            ' Blank rows are skipped. The separator is added only when something comes before, so
            ' a note with no text starts directly with "#link#".
            If Trim(R.Cells(0).Value) <> "" Then
                If Len(X) > 0 Then X = X & vbCrLf
                X = X & "#link#" & R.Cells(0).Value
            End If
        Next

        pbTriatNota = X

        Me.Close()
        Return

    End Sub

    Private Sub btnVisualitzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualitzar.Click

        Dim Latitut As Integer
        Dim xLink As String


        Try
            xLink = ""

            If Not IsNothing(DGV1.CurrentRow) Then

                xLink = DGV1.CurrentRow.Cells("Link").Value

                ' Expands the placeholder against the current folder, so a relative link follows
                ' the folder it names.
                xLink = Replace(xLink, "#actual#", LaActual.CarpetaUbicació)

                Latitut = InStr(xLink, vbLf)
                ' Only the first line of the cell value is opened.
                If Latitut > 0 Then xLink = Strings.Left(xLink, Latitut - 1)

                Latitut = InStr(xLink, vbCr)
                If Latitut > 0 Then xLink = Strings.Left(xLink, Latitut - 1)

                ObrirAmbElSistema(xLink)

            End If

        Catch ex As Exception
            ' The message names the form and method along with the error text.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub

    Private Sub btnExplorar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExplorar.Click

        Dim xMissatge As String
        Dim xUbicació As String

        Try
            ' Disabled while the file dialog is open and re-enabled on both the normal and the
            ' error path.
            btnExplorar.Enabled = False
            xUbicació = ""

            xUbicació = zExplorar(LaActual.Camí)

            If xUbicació <> "" Then

                ' Offered only when the chosen path contains the current folder; Replace then
                ' swaps every occurrence for "#actual#".
                If InStr(xUbicació, LaActual.CarpetaUbicació) <> 0 Then

                    xMissatge = Trad(1360.517, "Voleu referenciar la ubicació del document a partir ", False)
                    xMissatge = xMissatge & Trad(1360.518, "de la carpeta de la comptabilitat actual ?", False)
                    xMissatge = xMissatge & fCR(2) & LaActual.CarpetaUbicació & " = #actual#"

                    If MsgBox(xMissatge, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        xUbicació = Replace(xUbicació, LaActual.CarpetaUbicació, "#actual#")
                    End If

                End If

                If xUbicació <> "" Then DGV1.Rows.Add(xUbicació)
            End If

            btnExplorar.Enabled = True
            Return

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            btnExplorar.Enabled = True
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Returns the chosen file name, or "" when the dialog is cancelled or fails.
    ''' </summary>
    Private Function zExplorar(ByVal xCamí As String) As String

        Dim xRes As String = ""

        Try

            With OpenFileDialog1
                .FileName = xCamí
                ' The starting folder is set only when no path is given; otherwise the dialog
                ' starts from xCamí.
                If xCamí = "" Then .InitialDirectory = LaActual.CarpetaUbicació
                If .ShowDialog = Windows.Forms.DialogResult.OK Then xRes = .FileName
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xRes

    End Function

    Private Sub btnEsborrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsborrar.Click

        Dim xMissatge As String = ""

        If Not IsNothing(DGV1.CurrentRow) Then

            xMissatge = DGV1.CurrentRow.Cells(0).Value & fCR(2) & Trad(1360.505, "Voleu eliminar la vinculació a aquest document ?", False)
            ' DefaultButton2 makes "No" the default answer, so pressing Enter keeps the link.
            If MsgBox(xMissatge, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                DGV1.Rows.RemoveAt(DGV1.CurrentRow.Index)
            End If

        End If

    End Sub

End Class
