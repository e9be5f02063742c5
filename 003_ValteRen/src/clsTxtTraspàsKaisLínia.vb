' Parses one fixed-width text line of an accounting entry into public fields, and resets those
' fields to empty values. Buidar clears every field, and Omplir reads each field from set 1-based
' character positions through private converters for dates and numbers. Fields that Omplir does
' not reach keep their earlier values, so calling Buidar before Omplir gives a record with no
' leftovers from a previous line.
Option Strict Off
Option Explicit On

Public Class clsTxtTraspàsKaisLínia

    'Cabecera ANCLM01C
    Public AssentData As Date
    Public DocumentData As Date
    Public Document As String
    Public Descripció As String
    Public ImportDeure As Double
    Public ImportHaver As Double
    Public CompteCodi As String
    Public Diari As String
    Public AssentNúmero As Long
    Public CompteDescripció As String
    Public Domicili As String
    Public CodiPostal As String
    Public Població As String
    Public CompteNif As String
    Public Iva_IR_IS As String
    Public Iva_Nom As String
    Public Iva_Nif As String
    Public Iva_TotalFactura As Double
    ''' <summary>
    ''' These arrays are declared with upper bound 3, so each holds four tax lines, indexes 0 to 3,
    ''' filled from four blocks of the line.
    ''' </summary>
    Public Iva_Base(3) As Double
    Public Iva_Percent(3) As Single
    Public Recar_Percent(3) As Single
    Public Iva_Import(3) As Double
    Public Recar_Import(3) As Double
    Public Car_CC_CP As String
    Public Car_CCC20 As String
    Public Car_Situació As String
    ''' <summary>
    ''' Upper bound 5 gives six due-date and amount pairs, indexes 0 to 5.
    ''' </summary>
    Public Car_VencimData(5) As Date
    Public Car_VencimImport(5) As Double
    Public CentreCost As String
    Public Car_IBAN As String
    Public Car_BIC As String

    ''' <summary>
    ''' Sets dates to pbDataBuida and strings and numbers to empty or zero, covering every array
    ''' slot.
    ''' </summary>
    Public Sub Buidar()

        AssentData = pbDataBuida
        DocumentData = pbDataBuida
        Document = ""
        Descripció = ""
        ImportDeure = 0.0#
        ImportHaver = 0.0#
        CompteCodi = ""
        Diari = ""
        AssentNúmero = 0
        CompteDescripció = ""
        Domicili = ""
        CodiPostal = ""
        Població = ""
        CompteNif = ""
        Iva_IR_IS = ""
        Iva_Nom = ""
        Iva_Nif = ""
        Iva_TotalFactura = 0.0#
        For i As Integer = 0 To 3
            Iva_Base(i) = 0.0#
            Iva_Percent(i) = 0.0!
            Recar_Percent(i) = 0.0!
            Iva_Import(i) = 0.0#
            Recar_Import(i) = 0.0#
        Next
        Car_CC_CP = ""
        Car_CCC20 = ""
        Car_Situació = ""
        For i As Integer = 0 To 5
            Car_VencimData(i) = pbDataBuida
            Car_VencimImport(i) = 0.0#
        Next
        CentreCost = ""
        Car_IBAN = ""
        Car_BIC = ""

    End Sub
    
    ''' <summary>
    ''' Mid is 1-based and returns a shorter or empty string past the end of xLin, so a short line
    ''' leaves trailing fields empty or zero rather than failing. Character ranges that no field
    ''' reads are skipped.
    ''' </summary>
    Public Sub Omplir(xLin As String)

        Try

            ' Each date is eight characters. OmplirData reads the year from characters 1–4, the
            ' month from 5–6 and the day from 7–8.
            AssentData = OmplirData(Mid(xLin, 7, 8))
            DocumentData = OmplirData(Mid(xLin, 15, 8))
            Document = Trim(Mid(xLin, 23, 10))
            Descripció = Trim(Mid(xLin, 35, 30))
            ImportDeure = OmplirDouble(Mid(xLin, 65, 16))
            ImportHaver = OmplirDouble(Mid(xLin, 81, 16))
            CompteCodi = Trim(Mid(xLin, 97, 12))
            Diari = Trim(Mid(xLin, 109, 2))
            AssentNúmero = OmplirLong(Mid(xLin, 111, 6))
            CompteDescripció = Trim(Mid(xLin, 117, 30))
            Domicili = Trim(Mid(xLin, 147, 30))
            CodiPostal = Trim(Mid(xLin, 177, 5))
            Població = Trim(Mid(xLin, 182, 30))
            CompteNif = Trim(Mid(xLin, 212, 15))
            Iva_IR_IS = Trim(Mid(xLin, 272, 2))
            Iva_Nom = Trim(Mid(xLin, 276, 30))
            Iva_Nif = Trim(Mid(xLin, 306, 15))
            Iva_TotalFactura = OmplirDouble(Mid(xLin, 321, 16))

            ' Each tax block starts 59 characters after the previous one (338, 397, 456, 515).
            ' Inside a block: base 16, percent 5, surcharge percent 5, tax 16 and surcharge 16
            ' characters.
            Iva_Base(0) = OmplirDouble(Mid(xLin, 338, 16))
            Iva_Percent(0) = OmplirSingle(Mid(xLin, 354, 5))
            Recar_Percent(0) = OmplirSingle(Mid(xLin, 359, 5))
            Iva_Import(0) = OmplirDouble(Mid(xLin, 364, 16))
            Recar_Import(0) = OmplirDouble(Mid(xLin, 380, 16))

            Iva_Base(1) = OmplirDouble(Mid(xLin, 397, 16))
            Iva_Percent(1) = OmplirSingle(Mid(xLin, 413, 5))
            Recar_Percent(1) = OmplirSingle(Mid(xLin, 418, 5))
            Iva_Import(1) = OmplirDouble(Mid(xLin, 423, 16))
            Recar_Import(1) = OmplirDouble(Mid(xLin, 439, 16))

            Iva_Base(2) = OmplirDouble(Mid(xLin, 456, 16))
            Iva_Percent(2) = OmplirSingle(Mid(xLin, 472, 5))
            Recar_Percent(2) = OmplirSingle(Mid(xLin, 477, 5))
            Iva_Import(2) = OmplirDouble(Mid(xLin, 482, 16))
            Recar_Import(2) = OmplirDouble(Mid(xLin, 498, 16))

            Iva_Base(3) = OmplirDouble(Mid(xLin, 515, 16))
            Iva_Percent(3) = OmplirSingle(Mid(xLin, 531, 5))
            Recar_Percent(3) = OmplirSingle(Mid(xLin, 536, 5))
            Iva_Import(3) = OmplirDouble(Mid(xLin, 541, 16))
            Recar_Import(3) = OmplirDouble(Mid(xLin, 557, 16))

            Car_CC_CP = Trim(Mid(xLin, 573, 2))
            Car_CCC20 = Trim(Mid(xLin, 575, 20))
            Car_Situació = Trim(Mid(xLin, 624, 2))

            ' Each due-date pair starts 24 characters after the previous one (626, 650 … 746): an
            ' 8-character date and then a 16-character amount.
            Car_VencimData(0) = OmplirData(Mid(xLin, 626, 8))
            Car_VencimImport(0) = OmplirDouble(Mid(xLin, 634, 16))

            Car_VencimData(1) = OmplirData(Mid(xLin, 650, 8))
            Car_VencimImport(1) = OmplirDouble(Mid(xLin, 658, 16))

            Car_VencimData(2) = OmplirData(Mid(xLin, 674, 8))
            Car_VencimImport(2) = OmplirDouble(Mid(xLin, 682, 16))

            Car_VencimData(3) = OmplirData(Mid(xLin, 698, 8))
            Car_VencimImport(3) = OmplirDouble(Mid(xLin, 706, 16))

            Car_VencimData(4) = OmplirData(Mid(xLin, 722, 8))
            Car_VencimImport(4) = OmplirDouble(Mid(xLin, 730, 16))

            Car_VencimData(5) = OmplirData(Mid(xLin, 746, 8))
            Car_VencimImport(5) = OmplirDouble(Mid(xLin, 754, 16))

            CentreCost = Trim(Mid(xLin, 797, 6))
            ' These fields sit far beyond the other fields, so lines shorter than 1975 characters
            ' leave them empty.
            Car_IBAN = Trim(Mid(xLin, 1975, 34))
            Car_BIC = Trim(Mid(xLin, 2009, 11))

        Catch ex As Exception
            ' An exception stops parsing at the failing field and shows the message. Fields
            ' already assigned keep their new values.
            MsgBox("clsTxtTraspàsKaisLínia.Omplir" & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Returns pbDataBuida for a blank string or for a day, month or year outside the checked
    ''' ranges.
    ''' </summary>
    Private Function OmplirData(ByVal xStr) As Date

        Dim xDia As Integer
        Dim xMes As Integer
        Dim xAny As Integer

        OmplirData = pbDataBuida

        If Trim(xStr) = "" Then
            Exit Function
        End If

        xDia = Val(Mid(xStr, 7, 2))
        xMes = Val(Mid(xStr, 5, 2))
        xAny = Val(Mid(xStr, 1, 4))

        ' The day is checked only against 1–31, so DateSerial rolls an excess over into the next
        ' month. Day 31 with month 4 gives the first day of month 5.
        If xDia > 0 And xDia < 32 And xMes > 0 And xMes < 13 And xAny > 0 Then
            OmplirData = DateSerial(xAny, xMes, xDia)
        End If

    End Function

    ''' <summary>
    ''' Turns '.' into pbSeparadorDecimal so the implicit conversion under Option Strict Off reads
    ''' the decimal part. On any conversion error it returns 0. For example, "0000000001234.56"
    ''' gives 1234.56 when that separator matches the current culture.
    ''' </summary>
    Private Function OmplirDouble(ByVal xStr) As Double

        Dim xVal As Double

        On Error Resume Next

        OmplirDouble = 0.0#
        If Trim(xStr) = "" Then Exit Function

        xVal = 0.0#
        xVal = Replace(xStr, ".", pbSeparadorDecimal)
        OmplirDouble = xVal

    End Function

    ''' <summary>
    ''' Conversion works as in OmplirDouble but assigns to a Long. A non-numeric field makes the
    ''' function return 0.
    ''' </summary>
    Private Function OmplirLong(ByVal xStr) As Long

        Dim xVal As Long

        On Error Resume Next

        OmplirLong = 0.0#
        If Trim(xStr) = "" Then Exit Function

        xVal = 0.0#
        xVal = Replace(xStr, ".", pbSeparadorDecimal)
        OmplirLong = xVal

    End Function

    ''' <summary>
    ''' Conversion works as in OmplirDouble but into a Single. Percentages therefore keep a decimal
    ''' part such as "21.00".
    ''' </summary>
    Private Function OmplirSingle(ByVal xStr) As Single

        Dim xVal As Single

        On Error Resume Next

        OmplirSingle = 0.0#
        If Trim(xStr) = "" Then Exit Function

        xVal = 0.0#
        xVal = Replace(xStr, ".", pbSeparadorDecimal)
        OmplirSingle = xVal

    End Function
End Class
