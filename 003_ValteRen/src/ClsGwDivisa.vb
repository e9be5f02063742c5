' Holds one row of the Divises table in public fields and moves it to and from the Jet database at
' pbGwDadCamí. Carregar fills the fields from the row with a given code. Crear inserts the fields
' as a new row, Desar rewrites the row whose DivCodi equals the current field, and Eliminar
' deletes by a code passed in. Each method opens and closes its own connection, so the only order
' needed is to load or set the fields before Crear or Desar. EntraCodiNou asks the user for a new
' three-character code through a modal dialog.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Math

Public Class clsGwDivisa

    Public DivCodi As String
    Public DivDescripció As String
    Public DivCanvi1Euro As Double
    Public DivData As Date

    ''' <summary>
    ''' Resets every field so that an empty code or a lookup with no match leaves nothing from an
    ''' earlier load; Carregar calls it first for that reason.
    ''' </summary>
    Public Sub Buidar()
        DivCodi = ""
        DivDescripció = ""
        DivCanvi1Euro = 0
        DivData = pbDataBuida
    End Sub


    Public Sub Carregar(xCodi As String)

        ' Clearing before the empty-code check means an empty code gives a blank object rather
        ' than the previous values.
        Buidar()
        If xCodi = "" Then Exit Sub

        Try

            Buidar()

            Dim vCadenaConnexió As String

            ' Mode=Read opens the file for reading only, which is enough for a select; the writing
            ' methods build the same string without it.
            vCadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Mode=Read;Data Source=" & pbGwDadCamí & ";Jet OLEDB:Database Password=;"

            Using Conn As New OleDbConnection(vCadenaConnexió)
            Conn.Open()

            Dim Dr As DataRow
            Dim SqlSt As String
            Dim Da As OleDbDataAdapter
            Dim Dt As DataTable

            SqlSt = "SELECT * FROM Divises WHERE DivCodi = ?"

            Da = New OleDbDataAdapter(SqlSt, Conn)
            ' OLE DB placeholders are positional, so the name given to the parameter is not used
            ' for matching.
            Da.SelectCommand.Parameters.AddWithValue("?", xCodi)
            Dt = New DataTable
            Da.Fill(Dt)

            ' Only the first matching row is used; with no match the fields keep the values Buidar
            ' set.
            If Dt.Rows.Count > 0 Then

                Dr = Dt.Rows(0)

                With Dr

                    ' DivCodi and DivData are assigned without a null check, so a null in either
                    ' column raises and ends in the Catch, with only the fields before it filled.
                    DivCodi = .Item("DivCodi")
                    DivDescripció = .Item("DivDescripció") & ""
                    DivCanvi1Euro = NullToZero(.Item("DivCanvi1Euro"))
                    DivData = .Item("DivData")

                End With

            End If

            Dt.Dispose()
            Da.Dispose()

            Conn.Close()
            Conn.Dispose()
            End Using

            Exit Sub

        Catch ex As Exception
            ' The error is shown and swallowed; the caller gets no signal beyond whatever fields
            ' were set before it.
            MsgBox("ERROR ClsGwDivisa.Carregar (DivCodi = '" & xCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Returns True only when exactly one row was inserted; otherwise, or on an exception, a
    ''' message is shown and the result is False.
    ''' </summary>
    Public Function Crear() As Boolean
        Dim xRslt As Boolean = False
        Dim vRetorn As String = ""

        Try
            Dim vSQL As String
            Dim RowsAffected As Long

            ' Values are written into the SQL text through aSqlString, aSqlPunt and aSqlDate
            ' rather than passed as parameters.
            vSQL = "INSERT INTO Divises " &
                                        "(DivCodi, " &
                                        "DivDescripció, " &
                                        "DivCanvi1Euro, " &
                                        "DivData) " &
                    "VALUES (" & aSqlString(DivCodi, False) & ", " &
                                aSqlString(DivDescripció, False) & ", " &
                                aSqlPunt(DivCanvi1Euro) & ", " &
                                aSqlDate(DivData, True) &
                            ")"

            Dim vCadenaConnexió As String

            vCadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pbGwDadCamí & ";Jet OLEDB:Database Password=;"

            Using Conn As New OleDbConnection(vCadenaConnexió)

            Conn.Open()

            Dim Cmm As New OleDbCommand(vSQL, Conn)
            RowsAffected = Cmm.ExecuteNonQuery()
            If RowsAffected = 1 Then
                xRslt = True
            Else
                vRetorn = Trad(111, "ATENCIÓ !!", False) &
                        fCR(1) &
                        Trad("No s'ha pogut crear la divisa: {ES}No se ha podido crear la divisa: ", "", False) & DivCodi & " - " & DivDescripció
                MsgBox(vRetorn, MsgBoxStyle.Exclamation)
                xRslt = False
            End If

            Conn.Close()
            Conn.Dispose()
            End Using

        Catch ex As Exception
            MsgBox("ERROR ClsGwDivisa.Crear (DivCodi = '" & DivCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xRslt
    End Function


    ''' <summary>
    ''' Deletes by the code passed in, not by the DivCodi field. Any count above zero counts as
    ''' success, so a code matching several rows also returns True.
    ''' </summary>
    Public Function Eliminar(xCodi As String) As Boolean
        Dim xRslt As Boolean = False
        Dim vRetorn As String = ""

        Try

            Dim vCadenaConnexió As String

            vCadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pbGwDadCamí & ";Jet OLEDB:Database Password=;"

            Using Conn As New OleDbConnection(vCadenaConnexió)

            Conn.Open()

            Dim vSQL As String
            Dim eCmm As OleDbCommand
            Dim RowsAffected As Integer

            vSQL = "Delete From Divises Where DivCodi = ?"
            eCmm = New OleDbCommand(vSQL, Conn)
            eCmm.Parameters.AddWithValue("?", xCodi)
            RowsAffected = eCmm.ExecuteNonQuery()
            xRslt = (RowsAffected > 0)
            If Not xRslt Then
                vRetorn = Trad(111, "ATENCIÓ !!", False) &
                        fCR(1) &
                        Trad("No s'ha pogut eliminar la fitxa de la divisa: {ES}No se ha podido eliminar la ficha de la divisa: ", "", False) & xCodi
                MsgBox(vRetorn, MsgBoxStyle.Exclamation)
            End If

            Conn.Close()
            Conn.Dispose()
            End Using

        Catch ex As Exception
            MsgBox("ERROR ClsGwDivisa.Eliminar (DivCodi = '" & xCodi & "')" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return xRslt
    End Function


    ''' <summary>
    ''' The WHERE clause uses the current DivCodi, so this cannot rename a code: a changed DivCodi
    ''' targets another row, and if none exists the count is 0 and the warning is shown.
    ''' </summary>
    Public Function Desar() As Boolean
        ' -----------------------------
        ' FA L'UPDATE DE LA DIVISA ACTUAL
        ' -----------------------------
        Dim xResult As Boolean = False
        Dim vCadenaConnexió, vSQL, vRetorn As String
        Dim Cmm As OleDbCommand
        Dim RowsAffected As Long
        Try
            vCadenaConnexió = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pbGwDadCamí & ";Jet OLEDB:Database Password=;"
            Using Conn As New OleDbConnection(vCadenaConnexió)
            Conn.Open()

            vSQL = "UPDATE Divises SET " &
                   "DivCodi = " & aSqlString(DivCodi, False) & ", " &
                   "DivDescripció  = " & aSqlString(DivDescripció, False) & ", " &
                   "DivCanvi1Euro  = " & aSqlPunt(DivCanvi1Euro) & ", " &
                   "DivData  = " & aSqlDate(DivData, True) &
                   " Where DivCodi = " & aSqlString(DivCodi, False)

            Cmm = New OleDbCommand(vSQL, Conn)
            RowsAffected = Cmm.ExecuteNonQuery()

            If RowsAffected = 1 Then
                xResult = True
            Else
                vRetorn = Trad(111, "ATENCIÓ !!", False) &
                          fCR(1) &
                          Trad("No s'ha pogut desar la divisa: {ES}No se ha podido guardar la divisa: ", "", False) & DivCodi & " - " & DivDescripció
                MsgBox(vRetorn, MsgBoxStyle.Exclamation)
                xResult = False
            End If

            Conn.Close()
            Conn.Dispose()
            End Using

        Catch ex As Exception
            MsgBox("ERROR ClsGwDivisa.Desar (DivCodi = '" & DivCodi & "')" & fCR(1) & fCR(2) & ex.Message)
        End Try
        Return xResult
    End Function


    ''' <summary>
    ''' pbTriat is cleared before the modal dialog and read after it closes, so whatever the dialog
    ''' leaves there is returned upper-cased, and nothing from an earlier choice carries over.
    ''' </summary>
    Public Function EntraCodiNou() As String
        Dim frm As New frmEntraCodi
        EntraCodiNou = ""
        pbTriat = ""
        With frm
            .txtCodi.Text = ""
            .txtCodi.MaxLength = 3
            ' Narrows the box to three tenths of its designed width to fit three characters, then
            ' centres it; e.g. a width of 200 becomes 60, placed at (frm.Width - 60) / 2.
            .txtCodi.Width = .txtCodi.Width / 10 * 3
            .txtCodi.Left = (frm.Width - .txtCodi.Width) / 2
            .lblAvís.Text = Trad("Entreu un nou codi (màxim 3 caracters) per a la nova divisa{ES}Entre un nuevo código (máximo 3 caracteres) para la nueva divisa", "", True)
            frm.ShowDialog()
            EntraCodiNou = UCase(pbTriat)
            .Dispose()
        End With
    End Function


End Class
