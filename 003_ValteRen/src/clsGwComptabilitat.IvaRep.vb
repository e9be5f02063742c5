' Fills lookup lists from the accounting database through OleDb for output VAT records (IvaRep)
' and donation records: distinct NIFs with a fiscal name, accounts used, countries, summaries,
' invoice series and output VAT rates. Each list method opens its own connection, runs a grouping
' query, and copies the rows into an array sized to the row count. On an error it shows a message
' and returns Nothing. The other helpers check whether an account is in the configured exceptions,
' test a date against the fiscal year, expand abbreviated account codes against the Comptes table,
' and let the user pick an .mdb file. They share class state such as the connection strings,
' Idioma, Camí, DataInici, DataFi and Excepcionals.
Imports System.Data.OleDb
Imports System.Reflection

Partial Public Class clsGwComptabilitat
  ''' <summary>
  ''' Grouping by D182Nif gives one entry per NIF, and First picks one fiscal name for it. Each
  ''' entry has the form "NIF · Name".
  ''' </summary>
  Function DonacionsNifs() As String()
    Dim Conn As OleDbConnection = Nothing
    Try
      Dim strNifs As String() = Nothing
      Dim i As Integer = 0

      Conn = New OleDbConnection(CadenaConnexió)
      Conn.Open()
      Dim sSQL As String = "SELECT D182Nif, First(DadFisNom) AS xDadFisNom FROM Donacions182 LEFT JOIN DadesFiscals ON Donacions182.D182Nif = DadesFiscals.DadFisNif GROUP BY D182Nif"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      Dim dtb As New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ' The array is sized from the row count so that i fills each row exactly once. With zero
        ' rows it stays Nothing, so callers must handle a Nothing result as well as an array.
        ReDim strNifs(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          strNifs(i) = CStr(r("D182Nif") & " · " & r("xDadFisNom"))
          i += 1
        Next
      End If
      DonacionsNifs = strNifs
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()

    Catch ex As Exception
      ' On failure the connection is disposed here because the normal close is skipped, and the
      ' function returns Nothing.
      If Conn IsNot Nothing Then Conn.Dispose()
      MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
                      "'Donacions182' de " & fCR(1) & Camí & fCR(2) & ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Each Excepcionals entry is a three-letter prefix followed by the start of an account. For
  ''' example, the entry "IVR 477" with xTipus "R" gives strCompte "477", and an account "47700001"
  ''' starts with it, so the result is True. An unknown xTipus leaves the prefix empty, which
  ''' matches no non-empty entry, so the result is False.
  ''' </summary>
  Public Function ÉsExcepcional(xCompte As String, xTipus As String) As Boolean
    ' Funció destinada a verificar si el compte és Excepcional pel tipus (Exclusió IVA, Exclusió IRPF, ...)
    Dim strPrefix As String = ""
    Dim strCompte As String
    Select Case xTipus
      Case "R" ' IVA Repercutit
        strPrefix = "IVR"
      Case "X" ' IVA Repercutit exempt
        strPrefix = "IXR"
      Case "S" ' IVA Suportat
        strPrefix = "IVS"
      Case "Y" ' IVA Suportat exempt
        strPrefix = "IXS"
      Case "V" ' Clients
        strPrefix = "CLV"
      Case "W" ' Proveïdors
        strPrefix = "PRW"
      Case "I" ' IRPF
        strPrefix = "IRP"
      Case "D" ' Donació
        strPrefix = "DON"
      Case "CLR" ' Retencions Clients
        strPrefix = "CLR"
      Case "PRS" ' Suplidors
        strPrefix = "PRS"
    End Select
    ÉsExcepcional = False
    ' The scan stops at the first empty entry, so any entries after a blank one are never checked.
    For i = 0 To Excepcionals.Count() - 1
      If Excepcionals(i) = "" Then
        Exit For
      End If
      ' The prefix comparison ignores case, but the account comparison below is case-sensitive. An
      ' entry with nothing after its prefix gives an empty strCompte, which matches every account.
      If UCase(strPrefix) = UCase(Left(Excepcionals(i), 3)) Then
        strCompte = Trim(Mid(Excepcionals(i), 4))
        If strCompte = Left(xCompte, Len(strCompte)) Then
          ÉsExcepcional = True
          Exit For
        End If
      End If
    Next i
  End Function
  ''' <summary>
  ''' Both bounds are inclusive, so dates equal to DataInici or DataFi count as inside the fiscal
  ''' year.
  ''' </summary>
  Public Function ÉsExercici(xData As Date) As Boolean
    ÉsExercici = xData >= DataInici And xData <= DataFi
  End Function
  ''' <summary>
  ''' The dot marks where the code is widened. With ".Z" it returns the highest existing code that
  ''' starts with the text before the dot. With ".+" it returns that highest code plus one.
  ''' Otherwise the dot becomes zeros so the result is as long as the highest existing code.
  ''' </summary>
  Public Function ExpandirCodiCompte(xCodi As String) As String
    ' Des d'un codi abreujat de compte no solament es prenen les lletres del codi
    ' sinó que s'amplia el codi fins a la llargària de l'últim subcompte existent
    Dim Codi = UCase(Trim(xCodi))
    xCodi = Trim(xCodi)
    Dim Conn As OleDbConnection = Nothing
    Try
      Dim pp As Integer
      Dim Zetes As Integer
      Dim Mes As Integer
      Dim Falten As Integer
      Dim strSQL As String
      Dim Comptes As String
      Dim dSuma As Double

      ' The default result is the trimmed, upper-cased input. It is returned unchanged when the
      ' input is empty, has no dot, starts with a dot, or matches no account.
      ExpandirCodiCompte = Codi
      If xCodi = "" Then
        Exit Function
      End If
      pp = InStr(xCodi, ".")
      ' The marker search is done on upper-cased text, so ".z" works the same as ".Z".
      Zetes = InStr(UCase(xCodi), ".Z")
      Mes = InStr(UCase(xCodi), ".+")
      If pp <= 1 Then
        Exit Function
      End If
      Cursor.Current = Cursors.WaitCursor
      Comptes = ""
      strSQL = "SELECT Max(ComCodi) AS xÚltim From Comptes WHERE ComCodi Like ?"
      Conn = New OleDbConnection(CadenaConnexióReadOnly)
      Conn.Open()
      Dim Cmd As New OleDbCommand(strSQL, Conn)
      ' Only the text before the dot is used as a Like prefix. For example, "43.1" searches for
      ' "43%".
      Cmd.Parameters.AddWithValue("@Codi", Left(xCodi, pp - 1) & "%")
      ' Appending "" turns the Null that Max returns when nothing matches into an empty string.
      Comptes = Cmd.ExecuteScalar() & ""
      If Zetes > 1 Or Mes > 1 Then
        If Comptes <> "" Then
          If Zetes > 1 Then
            ExpandirCodiCompte = Comptes
          Else
            ' Val reads the leading digits as a number, so "43000015" becomes 43000016.
            dSuma = Val(Comptes) + 1
            ExpandirCodiCompte = CStr(dSuma)
          End If
        End If
      Else
        ' Example: for "43.1" with the highest code "43000015", Falten is 8 - 4 + 1 = 5, and the
        ' dot becomes "00000", which gives "43000001". When nothing matches, Comptes is empty and
        ' Falten is negative, because the input is at least two characters long.
        Falten = Len(Comptes) - Len(xCodi) + 1
        If Falten > 0 Then
          ExpandirCodiCompte = Replace(xCodi, ".", StrDup(Falten, "0"))
        Else
          MsgBox(Trad("Encara no existeix cap subcompte que comenci per {ES}No existe aún ninguna subcuenta que empiece por ", "", False) & Left(xCodi, pp - 1), MsgBoxStyle.Exclamation)
        End If
      End If
      ' Tanquem la connexió amb l'última comanda que es va generar.
      Conn.Close()
      Conn.Dispose()
      Cursor.Current = Cursors.Default
    Catch ex As Exception
      ' On error the cursor is restored, and the result keeps whatever value had already been set.
      Cursor.Current = Cursors.Default
      If Conn IsNot Nothing Then Conn.Dispose()
      MsgBox("Funció  " & MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Function
  ''' <summary>
  ''' Returns the chosen path, or "" on cancel or error. The dialog opens in the folder of the
  ''' current path, or in the application folder when no path is given.
  ''' </summary>
  Public Function Explorar(xCami As String) As String
    Explorar = ""
    Try
      Dim txt As New OpenFileDialog
      With txt
        .FileName = xCami
        .DefaultExt = "mdb"
        If xCami = "" Then
          .InitialDirectory = Application.StartupPath
        Else
          .InitialDirectory = IO.Path.GetDirectoryName(xCami)
        End If
        .Filter = "mdb files (*.mdb)|*.mdb|All files (*.*)|*.*"
        .FilterIndex = 1
        If .ShowDialog() = DialogResult.OK Then
          Explorar = .FileName
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Function
  ''' <summary>
  ''' Lists the accounts whose detail lines carry output VAT records. When xNomesCodis is True, only
  ''' the codes are returned, without the description.
  ''' </summary>
  Function IvaRepComptesUsats(Optional ByVal xNomesCodis As Boolean = False) As String()
    Try
      Dim strComptes As String() = Nothing
      Dim i As Integer = 0
      Dim Conn As OleDbConnection

      Conn = New OleDbConnection(CadenaConnexió)
      Conn.Open()
      ' IvaRep is joined to accounts through its detail line. Grouping by AsdCompte gives one
      ' entry per account, and First picks one description for it.
      Dim sSQL As String = "SELECT AsdCompte, First(ComDescripció) AS xComDescripció FROM IvaRep LEFT JOIN (AssentDet LEFT JOIN Comptes ON AssentDet.AsdCompte = Comptes.ComCodi) ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet GROUP BY AsdCompte"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      Dim dtb As New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim strComptes(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          If xNomesCodis Then
            ' Appending "" keeps a Null account code from reaching CStr.
            strComptes(i) = CStr(r("AsdCompte") & "")
          Else
            strComptes(i) = CStr(r("AsdCompte") & " · " & r("xComDescripció"))
          End If
          i += 1
        Next
      End If
      IvaRepComptesUsats = strComptes
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()
    Catch ex As Exception
      MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
                      "'IvaRep' de " & fCR(1) & Camí & fCR(2) & ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Follows the same pattern as DonacionsNifs, but over the NIFs in IvaRep, with each entry as
  ''' "NIF · Name".
  ''' </summary>
  Function IvaRepNifs() As String()
    Dim Conn As OleDbConnection = Nothing
    Try
      Dim strNifs As String() = Nothing
      Dim i As Integer = 0

      Conn = New OleDbConnection(CadenaConnexió)
      Conn.Open()
      Dim sSQL As String = "SELECT IvRNif, First(DadFisNom) AS xDadFisNom FROM IvaRep LEFT JOIN DadesFiscals ON IvaRep.IvRNif = DadesFiscals.DadFisNif GROUP BY IvRNif"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      Dim dtb As New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim strNifs(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          strNifs(i) = CStr(r("IvRNif") & " · " & r("xDadFisNom"))
          i += 1
        Next
      End If
      IvaRepNifs = strNifs
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()

    Catch ex As Exception
      If Conn IsNot Nothing Then Conn.Dispose()
      MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
                      "'IvaRep' de " & fCR(1) & Camí & fCR(2) & ex.Message)
    End Try
  End Function
  Function IvaRepPaïsos() As String()
    Try
      Dim strPaïso As String() = Nothing
      Dim i As Integer = 0
      Dim Conn As OleDbConnection

      Conn = New OleDbConnection(CadenaConnexióReadOnly)
      Conn.Open()
      ' Appending '' in the query merges Null countries and empty countries into one "" group,
      ' which also keeps CStr below from receiving Null.
      Dim sSQL As String = "SELECT [DadFisPaís] & '' AS xPaís FROM IvaRep LEFT JOIN DadesFiscals ON IvaRep.IvRNif = DadesFiscals.DadFisNif GROUP BY [DadFisPaís] & '';"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      Dim dtb As New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim strPaïso(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          strPaïso(i) = CStr(r("xPaís"))
          i += 1
        Next
      End If
      IvaRepPaïsos = strPaïso
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()

    Catch ex As Exception
      MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
                      "'IvaRep' de " & fCR(1) & Camí & fCR(2) & ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Returns the output VAT rates (TpIRS = 'R') in ascending order, each rounded to two decimals.
  ''' There is no grouping, so a rate stored twice appears twice.
  ''' </summary>
  Function IvaRepPerc() As Single()
    Try
      Dim dPerc As Single() = Nothing
      Dim Conn As OleDbConnection
      Dim i As Integer = 0
      Dim dtb As System.Data.DataTable

      Conn = New OleDbConnection(CadenaConnexióReadOnly)
      Conn.Open()

      Dim sSQL As String = "Select * From TipusIva Where TpIRS & '' = 'R' Order by TpIPercent "
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      dtb = New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim dPerc(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          dPerc(i) = Math.Round(r("TpIPercent"), 2)
          i += 1
        Next
      End If
      IvaRepPerc = dPerc

      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()
      Exit Function
    Catch ex As Exception
      MsgBox(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
             "'TipusIva' de " & fCR(1) & Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Function
  ''' <summary>
  ''' Lists the distinct IvrResum values found in IvaRep, with a Null value returned as "".
  ''' </summary>
  Function IvaRepResums() As String()
    Try
      Dim Conn As OleDbConnection
      Dim i As Integer = 0
      Dim dtb As DataTable
      Dim strSeries As String() = Nothing
      Conn = New OleDbConnection(CadenaConnexió)
      Conn.Open()

      Dim sSQL As String = "Select IvrResum from IvaRep Group By IvrResum"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      dtb = New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim strSeries(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          strSeries(i) = CStr(r("IvRResum") & "")
          i += 1
        Next
      End If
      IvaRepResums = strSeries
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()
      Exit Function
    Catch ex As Exception
      MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
                      "'IvaRep' de " & fCR(1) & Camí & fCR(2) & ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Lists the distinct invoice series found in IvaRep. A Null series becomes "", and the query
  ''' runs on the read-only connection.
  ''' </summary>
  Function IvaRepSèries() As String()
    Try
      Dim Conn As OleDbConnection
      Dim i As Integer = 0
      Dim dtb As DataTable
      Dim strSeries As String() = Nothing
      Conn = New OleDbConnection(CadenaConnexióReadOnly)
      Conn.Open()

      Dim sSQL As String = "Select IvRSerieFactura from IvaRep Group By IvRSerieFactura"
      Dim Adp As New OleDbDataAdapter(sSQL, Conn)
      dtb = New DataTable
      Adp.Fill(dtb)
      If dtb.Rows.Count > 0 Then
        ReDim strSeries(dtb.Rows.Count - 1)
        Dim r As DataRow
        For Each r In dtb.Rows
          strSeries(i) = CStr(r("IvRSerieFactura") & "")
          i += 1
        Next
      End If
      IvaRepSèries = strSeries
      dtb.Dispose()
      Adp.Dispose()
      Conn.Close()
      Conn.Dispose()
      Exit Function
    Catch ex As Exception
      MsgBox(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " " &
             "'IvaRep' de " & fCR(1) & Camí & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
    End Try
  End Function

End Class
