' Exports the rows of the in-memory table mTmpTable to a fixed-width text file chosen by the user.
' It writes one header record (type "1") and then one detail record (type "2") for each row whose
' R347_Acumulat reaches the minimum amount in txtImportMinim. Both passes over mTmpTable use the
' same threshold, so the header's count and total always agree with the detail lines written.
' Company data comes from LaActual and contact data from the form's text boxes. A separate handler
' resets the NIF filter when optIVA2 changes.
Imports System.IO
Imports ValteRen.modGemWinComú
Imports ValteRen.modValteRen
Imports ValteRen.modFuncions
Partial Public Class frmResum347
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds each record by concatenating fields, each padded or truncated to a fixed width. Per
    ''' the widths below, both the header and every detail record add up to 500 characters.
    ''' </summary>
    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnExportar.Click

        Dim MsgInfo As String
        Dim strRecValue As String = ""

        Dim Directori As String

        Dim MsgExcepció As String

        Dim NúmReg As Long
        Dim l As Long = 0

        Try
            ' Only shows a notice when a contact person or phone is typed but not stored in
            ' LaActual; the export continues either way.
            If (LaActual.ContactePerso = "" And txtPersona.Text <> "") Or _
                    (LaActual.ContacteTelef = "" And txtTelefon.Text <> "") Then
                MsgInfo = Trad(1015.271, "Podrieu desar....", True) + Trad(1015.272, "", True) + fCR(1) + _
                    Trad(1015.273, "", True) + fCR(2) + _
                    Trad(1015.274, "", True)
                MsgBox(MsgInfo, vbInformation)
            End If

            Directori = Trad("Escolliu el fitxer txt de destinació.{ES}Escoja el fichero txt de destino.", "", False)
            With SaveFileDialog1
                ' strRecValue is still empty here, so the dialog always proposes Exp347.txt inside
                ' LaActual.CarpetaUbicació.
                .FileName = IIf(strRecValue = "", LaActual.CarpetaUbicació & "\" & "Exp347.txt", strRecValue)
                If .FileName <> "" Then .InitialDirectory = System.IO.Path.GetDirectoryName(.FileName)
                .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
                .FilterIndex = 1
                .RestoreDirectory = True
                If .ShowDialog() = DialogResult.OK Then
                    strRecValue = .FileName
                Else
                    Exit Sub
                End If
            End With

            Me.Cursor = Cursors.WaitCursor

            Dim Base As Double = 0
            NúmReg = 0
            For Each Fila As DataRow In mTmpTable.Rows
                ' CDbl throws if txtImportMinim is not numeric, which lands in the Catch before
                ' any file is opened. Rows below the minimum, including negative totals under it,
                ' are neither counted nor exported.
                If Fila("R347_Acumulat") >= CDbl(txtImportMinim.Text) Then
                    NúmReg += 1
                    ' Rounds after each addition, so the total stays at two decimals; for example
                    ' 100.10 + 200.255 gives 300.36.
                    Base = Math.Round((Base + Fila("R347_Acumulat")), 2)
                End If
            Next

            ' Converts euros to cents with no decimal point, e.g. 300.36 becomes 30036.
            Base = Math.Round(Base * 100, 0)
            ' l keeps a nonzero file number from here on, which tells the Catch block a file may
            ' need closing.
            l = FreeFile()
            'Mètode per exportar un fitxer:
            FileOpen(l, strRecValue, OpenMode.Output)

            Dim Registre As String = ""

            Registre = Registre & "1"
            Registre = Registre & "347"
            ' Right-aligns with leading zeros and keeps the last 4 characters, so a shorter value
            ' is zero-filled and a longer one loses its left part.
            Registre = Registre & Strings.Right(StrDup(4, "0") & LaActual.AnyInici, 4)
            ' Example: NIF "B123" becomes "00000B123".
            Registre = Registre & Strings.Right(StrDup(9, "0") & LaActual.NIF, 9)
            Registre = Registre & Strings.Left(UCase(LaActual.NomFiscal & "") & Space(40), 40)
            Registre = Registre & "T"
            ' Spaces are removed, then the value is padded on the right with zeros and cut to 9,
            ' e.g. "93 123" becomes "931230000".
            Registre = Registre & Strings.Left(Replace(txtTelefon.Text, " ", "") & StrDup(9, "0"), 9)
            Registre = Registre & Strings.Left(UCase(txtPersona.Text) & Space(40), 40)
            Registre = Registre & StrDup(13, "0")
            Registre = Registre & Space(2)
            Registre = Registre & StrDup(13, "0")
            Registre = Registre & Strings.Right(StrDup(9, "0") & NúmReg, 9)
            ' The sign goes in its own column ("N" for negative), and the magnitude follows, so
            ' Math.Abs is used for the 15-digit amount.
            Registre = Registre & IIf(Base < 0, "N", " ")
            Registre = Registre & Strings.Right(StrDup(15, "0") & Math.Abs(Base), 15)
            Registre = Registre & StrDup(9, "0")
            Registre = Registre & " "
            Registre = Registre & StrDup(15, "0")
            Registre = Registre & Space(205)
            Registre = Registre & Space(9)
            Registre = Registre & Space(88)
            Registre = Registre & Space(13)
            PrintLine(l, Registre)

            For Each Fila As DataRow In mTmpTable.Rows
                With Fila
                    Dim Import As Double
                    If Fila("R347_Acumulat") >= CDbl(txtImportMinim.Text) Then
                        Registre = ""
                        Registre = Registre & "2"
                        Registre = Registre & "347"
                        Registre = Registre & Strings.Right(StrDup(4, "0") & LaActual.AnyInici, 4)
                        Registre = Registre & Strings.Right(StrDup(9, "0") & LaActual.NIF, 9)
                        ' A blank country counts as Spain. The domestic NIF is written only if
                        ' zCorregirNom returns it unchanged; otherwise the 9 characters are left
                        ' blank.
                        If Trim(Fila("R347_País")) = "ES" Or Trim(Fila("R347_País")) = "" Then
                            If Fila("R347_NIF") = zCorregirNom(Fila("R347_NIF")) Then
                                Registre = Registre & Strings.Right(StrDup(9, "0") & Fila("R347_NIF"), 9)
                            Else
                                Registre = Registre & Space(9)
                            End If
                        Else
                            Registre = Registre & Space(9)
                        End If
                        Registre = Registre & Space(9)
                        Registre = Registre & Strings.Left(UCase(Fila("R347_Descripció")) & Space(40), 40)
                        Registre = Registre & "D"
                        If Trim(Fila("R347_País")) = "ES" Or Trim(Fila("R347_País")) = "" Then
                            ' Two-character province code; an empty province yields "00". Foreign
                            ' rows instead get "99" followed by the first two characters of
                            ' R347_País.
                            Registre = Registre & Strings.Left(Trim(Fila("R347_Província")) & "00", 2)
                            Registre = Registre & Space(2)
                        Else
                            Registre = Registre & "99"
                            Registre = Registre & Strings.Left(Fila("R347_País") & Space(2), 2)
                        End If

                        Registre = Registre & Space(1)
                        Registre = Registre & Strings.Left(Fila("R347_AB") & Space(1), 1)
                        Registre = Registre & IIf(Fila("R347_Acumulat") < 0, "N", " ")
                        ' Example: -250.75 gives sign "N" and then "000000000025075". Import is
                        ' reused for the quarterly amounts below.
                        Import = Math.Round(Math.Abs(Fila("R347_Acumulat")) * 100, 0)
                        Registre = Registre & Strings.Right(StrDup(15, "0") & Import, 15)
                        Registre = Registre & Space(1)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & StrDup(4, "0")
                        ' The four quarterly blocks (T1 to T4) repeat the same layout: sign,
                        ' 15-digit cents amount, one space and 15 zeros.
                        Registre = Registre & IIf(Fila("R347_AcumulatT1") < 0, "N", " ")
                        Import = Math.Round(Math.Abs(Fila("R347_AcumulatT1")) * 100, 0)
                        Registre = Registre & Strings.Right(StrDup(15, "0") & Import, 15)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & IIf(Fila("R347_AcumulatT2") < 0, "N", " ")
                        Import = Math.Round(Math.Abs(Fila("R347_AcumulatT2")) * 100, 0)
                        Registre = Registre & Strings.Right(StrDup(15, "0") & Import, 15)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & IIf(Fila("R347_AcumulatT3") < 0, "N", " ")
                        Import = Math.Round(Math.Abs(Fila("R347_AcumulatT3")) * 100, 0)
                        Registre = Registre & Strings.Right(StrDup(15, "0") & Import, 15)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & IIf(Fila("R347_AcumulatT4") < 0, "N", " ")
                        Import = Math.Round(Math.Abs(Fila("R347_AcumulatT4")) * 100, 0)
                        Registre = Registre & Strings.Right(StrDup(15, "0") & Import, 15)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        If Trim(Fila("R347_País")) = "ES" Or Trim(Fila("R347_País")) = "" Then
                            Registre = Registre & Space(17)
                        Else
                            ' For foreign rows, the 17-character field holds R347_NIF only when
                            ' its first two letters are one of the listed prefixes; otherwise it
                            ' is blank.
                            Select Case Strings.Left(Fila("R347_NIF") & "", 2)
                                Case "AT", "BE", "BG", "CY", "CZ", "DE", "DK", "EE", "EL", "FI", "FR", "GB", "HR", "HU", "IE",
                                    "IT", "LT", "LU", "LV", "MT", "NL", "PL", "PT", "RO", "SE", "SI", "SK"
                                    Registre = Registre & Strings.Left(Fila("R347_NIF") & Space(17), 17)
                                Case Else
                                    Registre = Registre & Space(17)
                            End Select
                        End If
                        Registre = Registre & Space(1)
                        Registre = Registre & Space(1)
                        Registre = Registre & Space(1)
                        Registre = Registre & Space(1)
                        Registre = Registre & StrDup(15, "0")
                        Registre = Registre & Space(201)
                        PrintLine(l, Registre)
                    End If
                End With
            Next

            FileClose(l)


            Me.Cursor = Cursors.Default

            ' The message names the written file and points the user to the Agència Tributària's
            ' free Modelo 347 application to check the file.
            MsgInfo = Trad(201, "Procés finalitzat", False) + fCR(2)
            MsgInfo = MsgInfo & Trad(1039.202, "Cal depurar el contingut del fitxer", False) & vbCrLf
            MsgInfo = MsgInfo & strRecValue & vbCrLf
            MsgInfo = MsgInfo & Trad(1039.203, "amb l'aplicació 'Modelo 347' que proporciona gratuitament", False) & vbCrLf
            MsgInfo = MsgInfo & Trad(1039.204, "l'Agència Tributària.", False) & vbCrLf
            MsgBox(MsgInfo)
        Catch ex As Exception
            ' Closes the file if it was opened before the error and restores the cursor, so a
            ' failed export does not leave the handle open.
            If l <> 0 Then FileClose(l)
            Me.Cursor = Cursors.Default
            MsgExcepció = Me.Name & "btnExportar_Click" & fCR(2) & ex.Message
            MsgBox(MsgExcepció, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking. It hides the selection group and clears the NIF filter
    ''' controls.
    ''' </summary>
    Private Sub optIVA2_CheckedChanged(sender As Object, e As EventArgs) Handles optIVA2.CheckedChanged
        grpSeleccio.Visible = False
        chkNIF.Checked = False
        txtNIF.Text = ""
    End Sub
End Class
