' Rewrites the text file chosen in comboArxius so it starts with one marker line, in Catalan or
' Spanish by LaActual.Idioma, with the current date and time, and drops any earlier marker lines.
' The file is renamed to a .bak copy, copied line by line into a new file under the original name,
' and then the copy is deleted. The combo handler stores the chosen diari as the active one.
Option Explicit On


Imports System.IO
Imports Utilitats
Imports Utils
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports ValteRen.DadesGlobals
Partial Public Class frmImportarTxt

    Private Sub zzMarcarFitxer()

        Try


            Dim sArxiu, sComptables, sNou As String

            Dim iNumFichero, iNumSortida As Long

            sArxiu = comboArxius.Text
            sComptables = comboArxius.Text + ".bak"

            ' A leftover .bak copy would make File.Move fail, so it is removed first.
            If File.Exists(sComptables) Then File.Delete(sComptables)

            File.Move(sArxiu, sComptables)

            iNumFichero = FreeFile()
            FileOpen(CInt(iNumFichero), sComptables, OpenMode.Input)
            iNumSortida = FreeFile()
            FileOpen(CInt(iNumSortida), sArxiu, OpenMode.Output)

            sNou = CStr(IIf(LaActual.Idioma = "CA", "##COMPTABILITZAT##", "##CONTABILIZADO##"))
            ' Hour and minute are not padded, so 9:05 is written as "9:5".
            sNou = sNou & " " & CStr(Today) & "  " & CStr(Now.Hour) & ":" & CStr(Now.Minute) + fCR(1)

            Print(CInt(iNumSortida), sNou)

            Do While Not EOF(CInt(iNumFichero))
                sNou = LineInput(CInt(iNumFichero))
                ' The lengths 18 and 17 match the two marker texts, so old markers in either
                ' language are dropped.
                If Strings.Left(sNou, 18) = "##COMPTABILITZAT##" Or Strings.Left(sNou, 17) = "##CONTABILIZADO##" Then
                    'no fer res
                Else
                    Print(CInt(iNumSortida), sNou + fCR(1))

                End If
            Loop

            FileClose(CInt(iNumFichero))
            FileClose(CInt(iNumSortida))

            File.Delete(sComptables)

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub comboDiaris_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboDiaris.SelectedIndexChanged
        Try

            'per accelerar els processos
            LaActual.DiariActiuId = Trim(Strings.Left(Me.comboDiaris.Text, 2))

        Catch ex As Exception
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name + fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
