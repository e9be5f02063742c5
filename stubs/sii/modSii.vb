' Stand-in for sii.exe, the program that sends the VAT books to the tax agency's SII service.
' Called by frmIvaRepSiiExcel/frmIvaSupSiiExcel as: sii.exe <origin> VEN|COM "<.xls or .csv file>" <operation>.
' It sends nothing: it checks the file as the forms write it (row 1: date; "E" for VEN / "R" for COM;
' the operation, e.g. A0; row 5, first field: the number of invoices), writes what would have been
' sent to <file>.sii.log beside it and exits 0; on a wrong call or file it says why and exits 1.
Imports ClosedXML.Excel

Friend Module modSii

    Function Main(xArgs As String()) As Integer
        ' Started as "<folder>\sii.exe", Mono takes the folder above as the program's; the libraries are beside the exe.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(s, e) Reflection.Assembly.LoadFrom(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location.Replace("\", "/")), New Reflection.AssemblyName(e.Name).Name & ".dll"))
        Try
            If xArgs.Length <> 4 Then Throw New ArgumentException("Ús: sii.exe <origen> VEN|COM ""<fitxer>"" <operació>")
            Dim llibre = UCase(xArgs(1)), fitxer = xArgs(2), operació = xArgs(3)
            If llibre <> "VEN" And llibre <> "COM" Then Throw New ArgumentException("Llibre desconegut: " & xArgs(1))
            If Not File.Exists(fitxer) Then Throw New FileNotFoundException("No existeix el fitxer: " & fitxer)

            Dim files = zLlegir(fitxer)
            If files.Count < 5 Then Throw New InvalidDataException("El fitxer no té la capçalera SII: " & fitxer)
            If zCamp(files(0), 2) <> If(llibre = "VEN", "E", "R") Then Throw New InvalidDataException("El fitxer no és del llibre " & llibre)
            If zCamp(files(0), 3) <> operació Then Throw New InvalidDataException("El fitxer no és de l'operació " & operació)
            Dim factures As Integer
            If Not Integer.TryParse(zCamp(files(4), 1), factures) Then Throw New InvalidDataException("Falta el nombre de factures (fila 5)")

            Dim informe = Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & xArgs(0) & " " & llibre & " " & operació & ": " &
                factures & " factures de " & Path.GetFileName(fitxer) & "; no s'ha enviat res."
            File.AppendAllText(fitxer & ".sii.log", informe & vbCrLf)
            Console.WriteLine(informe)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    Private Function zCamp(xFila As String(), xCol As Integer) As String
        If xCol > xFila.Length Then Return ""
        Return Trim(xFila(xCol - 1))
    End Function

    ' The rows of the file as text fields: a .csv is split on ';', anything else is read as a workbook.
    Private Function zLlegir(xFitxer As String) As List(Of String())
        Dim files As New List(Of String())
        If LCase(Path.GetExtension(xFitxer)) = ".csv" Then
            For Each línia In File.ReadAllLines(xFitxer, Text.Encoding.Default)
                files.Add(línia.Split(";"c))
            Next
            Return files
        End If
        Using ms As New MemoryStream(File.ReadAllBytes(xFitxer)), llibre As New XLWorkbook(ms)
            Dim full = llibre.Worksheet(1)
            For f = 1 To 5
                Dim camps(50) As String
                For c = 1 To 50
                    camps(c - 1) = full.Cell(f, c).GetFormattedString
                Next
                files.Add(camps)
            Next
        End Using
        Return files
    End Function

End Module
