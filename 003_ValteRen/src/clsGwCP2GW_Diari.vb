''' <summary>
''' Holds one record as public fields that are filled from a fixed-width text line and then copied
''' into a DataRow. CarregarDeTxt reads each field from a fixed 1-based character position, trimming
''' text and converting numbers. If any field fails, it shows a message and rethrows. OmplirDataRow
''' then writes the fields to columns of the same names, so callers parse first and fill the row
''' afterwards. DiaId is never read from the text and must be set separately.
''' </summary>
Public Class clsGwCP2GW_Diari
  ''' <summary>
  ''' CarregarDeTxt never sets this. It keeps its default of 0 unless the caller assigns it before
  ''' OmplirDataRow copies it to the row.
  ''' </summary>
  Public DiaId As Long
  Public DiaNúmero As Long
  Public DiaData As Date
  Public DiaCompte As String
  Public DiaContrapartida As String
  Public DiaImportD As Double
  Public DiaDescripció As String
  Public DiaImportH As Double
  Public DiaFactura As String
  Public DiaBaseImp As Double
  Public DiaIvaPerc As Single
  Public DiaREqPerc As Single
  Public DiaDocument As String
  Public DiaDepartament As String
  Public DiaClave As String
  Public DiaEstado As String
  Public DiaNCasado As String
  Public DiaTCasado As String
  Public DiaTrans As String
  Public DiaCanvi As Double
  Public DiaDivisaD As Double
  Public DiaDivisaH As Double
  Public DiaAuxiliar As String
  Public DiaSerieFactura As String
  Public DiaSucursal As String
  Public DiaDivisaCodi As String
  Public DiaDivisaImportAux As Double
  Public Dia1Pta2Eur As String
  Public DiaEurosD As Double
  Public DiaEurosH As Double
  Public DiaEurBase As Double
  Public DiaIntern As String
  Public DiaIvaClave As String
  Public DiaTiquetsQuants As Long
  Public DiaTiquetsPrimer As String
  Public DiaTiquetsÚltim As String
  Public DiaCentreCost As String

  Public Sub CarregarDeTxt(xLíniaTxt As String)
    ' Each field is cut with Mid from a fixed 1-based start and width, so input shifted by one
    ' character misplaces every later field. Val reads leading digits and gives 0 for blank or
    ' non-numeric text: a trimmed "123" yields 123, and six spaces yield 0.
    Try
      'Montar Normal
      DiaNúmero = CLng(Val(Trim(Mid(xLíniaTxt, 1, 6))))
      ' Characters 13–14, 11–12 and 7–10 are joined in that order with slashes, so text laid out
      ' as AAAAMMDD becomes DD/MM/AAAA. CDate parses that string using the current culture's date
      ' order, and blank or invalid characters make it throw.
      DiaData = CDate(Mid(xLíniaTxt, 13, 2) & "/" & Mid(xLíniaTxt, 11, 2) & "/" & Mid(xLíniaTxt, 7, 4))
      DiaCompte = Trim(Mid(xLíniaTxt, 15, 12))
      DiaContrapartida = Trim(Mid(xLíniaTxt, 27, 12))
      ' The 16-character amount fields go through cPuntToComa and the result is assigned to a
      ' Double, so anything it returns that cannot convert to a number fails the whole line.
      DiaImportD = cPuntToComa(Mid(xLíniaTxt, 39, 16))
      DiaDescripció = Trim(Mid(xLíniaTxt, 55, 25))
      DiaImportH = cPuntToComa(Mid(xLíniaTxt, 80, 16))
      DiaFactura = Trim(Mid(xLíniaTxt, 96, 8))
      DiaBaseImp = cPuntToComa(Mid(xLíniaTxt, 104, 16))
      ' The result is narrowed to Single, so percentages keep only single precision.
      DiaIvaPerc = CType(cPuntToComa(Mid(xLíniaTxt, 120, 5)), Single)
      DiaREqPerc = CType(cPuntToComa(Mid(xLíniaTxt, 125, 5)), Single)
      DiaDocument = Trim(Mid(xLíniaTxt, 130, 10))
      DiaDepartament = Trim(Mid(xLíniaTxt, 140, 3))
      DiaClave = Trim(Mid(xLíniaTxt, 143, 6))
      DiaEstado = Trim(Mid(xLíniaTxt, 149, 1))
      DiaNCasado = Trim(Mid(xLíniaTxt, 150, 6))
      DiaTCasado = Trim(Mid(xLíniaTxt, 156, 1))
      DiaTrans = Trim(Mid(xLíniaTxt, 157, 6))
      DiaCanvi = cPuntToComa(Mid(xLíniaTxt, 163, 16))
      DiaDivisaD = cPuntToComa(Mid(xLíniaTxt, 179, 16))
      DiaDivisaH = cPuntToComa(Mid(xLíniaTxt, 195, 16))
      DiaAuxiliar = Trim(Mid(xLíniaTxt, 211, 1))
      DiaSerieFactura = Trim(Mid(xLíniaTxt, 212, 1))
      DiaSucursal = Trim(Mid(xLíniaTxt, 213, 4))
      DiaDivisaCodi = Trim(Mid(xLíniaTxt, 217, 5))
      DiaDivisaImportAux = cPuntToComa(Mid(xLíniaTxt, 222, 16))
      Dia1Pta2Eur = Trim(Mid(xLíniaTxt, 238, 1))
      DiaEurosD = cPuntToComa(Mid(xLíniaTxt, 239, 16))
      DiaEurosH = cPuntToComa(Mid(xLíniaTxt, 255, 16))
      DiaEurBase = cPuntToComa(Mid(xLíniaTxt, 271, 16))
      DiaIntern = Trim(Mid(xLíniaTxt, 287, 1))

      'Montar Creixents
      DiaIvaClave = Trim(Mid(xLíniaTxt, 633, 1) & "")
      ' These fields start at character 633, and characters 288–632 are not read. Mid returns an
      ' empty string when the start is past the end, so a line shorter than 633 characters gives
      ' empty ticket strings and a count of 0 instead of an error.
      DiaTiquetsQuants = CLng(Val(Mid(xLíniaTxt, 634, 8) & ""))
      DiaTiquetsPrimer = Trim(Mid(xLíniaTxt, 642, 40) & "")
      DiaTiquetsÚltim = Trim(Mid(xLíniaTxt, 682, 40) & "")

    Catch ex As Exception
      ' The error is shown and then rethrown. Fields before the failing one hold the new line and
      ' the rest keep their earlier values, so the caller must not use this record after a failed
      ' line.
      MsgBox("clsGwCP2GW_Diari.CarregarDeTxt" & fCR(1) & xLíniaTxt & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
      Throw
    End Try
  End Sub

  ''' <summary>
  ''' The row's table must have a column for each name used here, or Item throws. Values are matched
  ''' by name, so column order does not matter.
  ''' </summary>
  Public Sub OmplirDataRow(ByVal xRow As DataRow)
    With xRow
      .Item("DiaId") = DiaId
      .Item("DiaNúmero") = DiaNúmero
      .Item("DiaData") = DiaData
      .Item("DiaCompte") = DiaCompte
      .Item("DiaContrapartida") = DiaContrapartida
      .Item("DiaImportD") = DiaImportD
      .Item("DiaDescripció") = DiaDescripció
      .Item("DiaImportH") = DiaImportH
      .Item("DiaFactura") = DiaFactura
      .Item("DiaBaseImp") = DiaBaseImp
      .Item("DiaIvaPerc") = DiaIvaPerc
      .Item("DiaREqPerc") = DiaREqPerc
      .Item("DiaDocument") = DiaDocument
      .Item("DiaDepartament") = DiaDepartament
      .Item("DiaClave") = DiaClave
      .Item("DiaEstado") = DiaEstado
      .Item("DiaNCasado") = DiaNCasado
      .Item("DiaTCasado") = DiaTCasado
      .Item("DiaTrans") = DiaTrans
      .Item("DiaCanvi") = DiaCanvi
      .Item("DiaDivisaD") = DiaDivisaD
      .Item("DiaDivisaH") = DiaDivisaH
      .Item("DiaAuxiliar") = DiaAuxiliar
      .Item("DiaSerieFactura") = DiaSerieFactura
      .Item("DiaSucursal") = DiaSucursal
      .Item("DiaDivisaCodi") = DiaDivisaCodi
      .Item("DiaDivisaImportAux") = DiaDivisaImportAux
      .Item("Dia1Pta2Eur") = Dia1Pta2Eur
      .Item("DiaEurosD") = DiaEurosD
      .Item("DiaEurosH") = DiaEurosH
      .Item("DiaEurBase") = DiaEurBase
      .Item("DiaIntern") = DiaIntern
      .Item("DiaIvaClave") = DiaIvaClave
      .Item("DiaTiquetsQuants") = DiaTiquetsQuants
      .Item("DiaTiquetsPrimer") = DiaTiquetsPrimer
      .Item("DiaTiquetsÚltim") = DiaTiquetsÚltim
    End With
  End Sub

End Class
