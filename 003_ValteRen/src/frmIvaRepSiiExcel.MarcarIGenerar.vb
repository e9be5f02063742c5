' Marks selected rows of the IvaRep output-VAT register with an SII submission status, validates
' selected rows before exporting them, and starts an external sii.exe with a file path. zMarcar
' writes the chosen status to every selected row through OleDb and then reloads the grid with
' zOmplirGrid. btnGenerarExcel_Click checks the required fields, warns about rows that already
' have a status, and then calls zGenerarXLS or zGenerarCSV. btnSii_Click passes the form's
' mExcelCami path to sii.exe and then clears it, so a second click passes an empty quoted path.
Imports ValteRen.modFuncions
Imports ValteRen.modGemWinComú
Imports ValteRen.modValteRen
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form

    Private Sub zMarcar(xMarca)

        Dim Cadena As String
        Dim n As Object
        If dgv1.SelectedRows.Count = 0 Then
            MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies"), MsgBoxStyle.Exclamation)
        Else
            Try
                Cadena = ""
                n = xMarca
                ' Only the four codes below produce a heading. Any other mark produces just the
                ' question that follows.
                Select Case n
                    Case "" : Cadena = "Marcar a " & Trad(1820.012, "'  ': pendent")
                    Case "00" : Cadena = "Marcar a " & Trad(1820.013, "'00': refusat")
                    Case "11" : Cadena = "Marcar a " & Trad(1820.011, "'11': processat") & fCR(2) & Trad(1820.005, "Aquests registres es marcaran també a com 'bloquejats'") & fCR(1) & Trad(1820.006, "per evitar-ne una eventual modificació.")
                    Case "99" : Cadena = "Marcar a " & Trad(1820.014, "'14': no aplicable")
                End Select
                Cadena = Cadena & fCR(2) & Trad(1820.004, "Voleu marcar la situació dels #1 registres seleccionats ?")
                ' The #1 placeholder becomes the selection count, so three selected rows give
                ' "Voleu marcar la situació dels 3 registres seleccionats ?".
                Cadena = Replace(Cadena, "#1", dgv1.SelectedRows.Count)
                If MsgBox(Cadena, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim ct As OleDbCommand
                    Dim vCadena As String
                    Using cn = New OleDbConnection(LaActual.CadenaConnexió)
                        cn.Open()
                        Dim dgvFila As DataGridViewRow
                        Dim xIvRegId As Long
                        ' Each selected row gets its own UPDATE. The row id is concatenated into
                        ' the SQL, and the status goes in as the single positional "?" parameter
                        ' that OleDb expects.
                        For Each dgvFila In dgv1.SelectedRows
                            xIvRegId = dgvFila.Cells("IvRId").Value
                            Select Case xMarca
                                ' The "11" status also sets IvRBloquejat to True, which is what
                                ' the confirmation text warns about.
                                Case "11" : vCadena = "UPDATE IvaRep Set IvRSiiTramesa = ?, " & "IvRBloquejat  = True WHERE IvRId = " & xIvRegId
                                Case Else : vCadena = "UPDATE IvaRep Set IvRSiiTramesa = ? WHERE IvRId = " & xIvRegId
                            End Select
                            ct = New OleDbCommand(vCadena, cn)
                            ' Appending "" turns a Nothing mark into an empty string, so the
                            ' pending status is stored as "" rather than null.
                            ct.Parameters.AddWithValue("?", xMarca & "")
                            ct.ExecuteNonQuery()
                        Next
                        cn.Close()
                        cn.Dispose()
                    End Using
                    ' The grid is reloaded only after the Using block has closed the connection,
                    ' so it shows the new statuses.
                    zOmplirGrid()
                End If
            Catch ex As Exception
                ' An exception stops the loop at the failing row. Rows already updated keep their
                ' new status because no transaction wraps the updates.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub btnGenerarExcel_Click(sender As Object, e As EventArgs) Handles btnGenerarExcel.Click
        Dim nEnviats As Long = 0
        Dim xSis As String = ""
        Dim xSii As String = ""
        Dim vMis As String = ""
        Try

            ' With nothing selected, the XlsSiiRep process argument (compared case-insensitively)
            ' selects every grid row. Otherwise the user is warned and nothing is exported.
            If dgv1.SelectedRows.Count = 0 Then
                If UCase(pbComLinArgProcés) = UCase("XlsSiiRep") Then
                    Dim vFila As DataGridViewRow
                    For Each vFila In dgv1.Rows
                        vFila.Selected = True
                    Next
                Else
                    MsgBox(Trad(21.009, "Seleccioneu primer un bloc de línies"), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            Dim fila As DataGridViewRow
            ' Rows are validated one at a time. The first row with any problem shows its messages
            ' and aborts the whole export, so later rows are not checked.
            For Each fila In dgv1.SelectedRows
                vMis = ""
                If IsDBNull(fila.Cells("IvRDataExpedicióFactura").Value) Then vMis = vMis & Trad("Hi ha factures sense data d'expedició{ES}Hay facturas sin fecha de expedición") & fCR(1)
                If IsDBNull(fila.Cells("AscData").Value) Then vMis = vMis & Trad("Hi ha factures sense data d'assentament{ES}Hay facturas sin fecha de asiento") & fCR(1)
                If Trim(fila.Cells("IvRNif").Value & "") = "" Then vMis = vMis & Trad("Hi ha factures sense NIF{ES}Hay facturas sin NIF") & fCR(1)
                If Trim(fila.Cells("IvRDescripcióOperació").Value & "") = "" Then vMis = vMis & Trad("Hi ha factures sense descripció de l'operació{ES}Hay facturas sin descripción de la operación") & fCR(1)
                If Trim(fila.Cells("IvRDocument").Value & "") = "" Then vMis = vMis & Trad("Hi ha factures sense número de factura{ES}Hay facturas sin número de factura") & fCR(1)
                ' si 'IvRTipusIdentificació' està buit i el 'IvRPaís' no és Espanya
                If Trim(fila.Cells("IvRTipusIdentificació").Value & "") = "" And Trim(fila.Cells("IvRPaís").Value & "") <> "ES" And Trim(fila.Cells("IvRPaís").Value & "") <> "" Then
                    vMis = vMis & Trad("Hi ha factures d'estranger sense especificar el tipus d'identificador{ES}Hay facturas de extranjero sin especificar el tipo de identificador") & fCR(1)
                End If
                ' si 'IvRTipusIdentificació' és '02' i 'IvRPaís' és Espanya i el 'IvRNif' té 9 dígits, és un NIF nacional i el tipus és incorrecte
                If Trim(fila.Cells("IvRTipusIdentificació").Value & "") = "02" And Trim(fila.Cells("IvRPaís").Value & "") = "ES" And Len(Trim(fila.Cells("IvRNif").Value & "")) = 9 Then
                    vMis = vMis & Trad("Hi ha factures nacionals amb el tipus d'identificador '02' Nif/Iva comunitari{ES}Hay facturas nacionales con el tipo de identificador '02' Nif/Iva comunitario") & fCR(1)
                End If
                ' SI és Exportació (clau 02) i operaciones no especificat
                If Trim(fila.Cells("IvRTipusOperació").Value & "") = "" And
                       Trim(fila.Cells("IvRClauRègimEspecial").Value & "") = "02" Then
                    ' Unlike the other messages, this one ends with " (EB / PS)" and no line
                    ' break.
                    vMis = vMis & Trad("Hi ha factures d'exportació on no s'ha especificat el tipus d'operació{ES}Hay facturas de exportación donde no se ha especificado el tipo de operación") & " (EB / PS)"
                End If
                If vMis <> "" Then
                    MsgBox(vMis, vbExclamation)
                    Exit Sub
                End If
                ' Collects each distinct non-empty status once. For rows with "11", "00" and "11",
                ' nEnviats becomes 3 and xSis becomes " 11, 00,". The InStr check on " status,"
                ' prevents repeats.
                xSii = Trim(UCase(fila.Cells("IvRSiiTramesa").Value & ""))
                If xSii <> "" Then
                    nEnviats = nEnviats + 1
                    If InStr(xSis, " " & xSii & ",") = 0 Then
                        xSis = xSis & " " & xSii & ","
                    End If
                End If
            Next
            ' Rows that already have a status need explicit confirmation. Answering anything but
            ' Yes cancels the export.
            If nEnviats > 0 Then
                vMis = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad(1820.003, "#1 registres seleccionats sembla que ja han estat processats anteriorment.") & fCR(1) & Trad(1820.001, "Situació tramesa SII") & ": " & xSis & fCR(2) & Trad(202.001, "Segur que voleu continuar ?")
                vMis = Replace(vMis, "#1", nEnviats)
                If MsgBox(vMis, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If

            ' The two options are tested independently: if both are checked, both generators run,
            ' and if neither is checked, nothing is generated.
            If optXLS.Checked Then zGenerarXLS()
            If optCSV.Checked Then zGenerarCSV()
        Catch ex As Exception
            ' Restores the default cursor before the error message is shown.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnSii_Click(sender As Object, e As EventArgs) Handles btnSii.Click
        Try
            Dim vLlocExeGemWin = Application.StartupPath
            ' Builds the command line: sii.exe from the application's startup folder, the
            ' arguments GemWin and VEN, the quoted mExcelCami path, then A0.
            Dim vCrida As String = vLlocExeGemWin & "\sii.exe" & " GemWin VEN " & Chr(34) & mExcelCami & Chr(34) & " A0"
            Shell(vCrida, vbNormalFocus)
            ' Shell returns without waiting for sii.exe, so the path is cleared as soon as the
            ' process has been started.
            mExcelCami = ""
        Catch ex As Exception
            MsgBox("btnSii_Click" & fCR(1) & ex.Message)
        End Try
    End Sub

End Class
