Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Zips with SharpZipLib; modValteRen.Descomprimir is the counterpart that unzips.
''' </summary>
Public Class clsZipUtil

    ''' <summary>
    ''' Writes xArxiuZip holding the file xArxiu of folder xCarpeta (xArxiu may be a full path and
    ''' xCarpeta ""), or every file of xCarpeta when xArxiu is "". Entries keep only the file name,
    ''' as Descomprimir expects. With xEliminar the zipped files are deleted afterwards.
    ''' </summary>
    Public Sub Comprimir(xCarpeta As String, xArxiu As String, xArxiuZip As String, xEliminar As Boolean)
        Try
            Dim xArxius() As String
            If xArxiu = "" Then
                xArxius = Directory.GetFiles(xCarpeta)
            Else
                xArxius = {Path.Combine(xCarpeta, xArxiu)}
            End If
            Using s As New ZipOutputStream(File.Create(xArxiuZip))
                For Each xNom As String In xArxius
                    s.PutNextEntry(New ZipEntry(Path.GetFileName(xNom)) With {.DateTime = File.GetLastWriteTime(xNom)})
                    Using xFitxer As FileStream = File.OpenRead(xNom)
                        xFitxer.CopyTo(s)
                    End Using
                    s.CloseEntry()
                Next
            End Using
            If xEliminar Then
                For Each xNom As String In xArxius
                    File.Delete(xNom)
                Next
            End If
        Catch ex As Exception
            MsgBox("ERROR clsZipUtil.Comprimir (" & xArxiuZip & ")" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
