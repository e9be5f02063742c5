Imports System.Reflection
Imports System.IO

Module modFuncions
    ' Torna la cadena entre cometes simples i duplica les cometes
    ' simples previntes per a que puguin ser utilitzades en un
    ' sentènci SQL
    '
    ' APLICACIO:
    ' Resultat = aSqlString(Text As String [, xNullSixSenseCometesIniciFi As Boolean=FALSE])
    ' ENTRADES:
    ' Text Valor que es convertirà.
    ' xNullSixSenseCometesIniciFi ens canvia l'aplicació per a que no ens retorni
    ' cometes inicials i finals. Per defecte és FALSE.
    ' SORTIDES:
    ' Retorna el valor del paràmetre convertit en un valor vàlid per a un sentènci SQL
    Public Function aSqlString(xStr As String, Optional xNullSixSenseCometesIniciFi As Boolean = False) As String
        Dim rValor As String = ""

        Try
            If xNullSixSenseCometesIniciFi = True Then
                ' Doubling each single quote keeps it literal inside an SQL string: d'aigua
                ' becomes 'd''aigua'. With xNullSixSenseCometesIniciFi True the quotes are doubled
                ' but not added, for text that is enclosed elsewhere.
                rValor = Replace(xStr, "'", "''")
            Else
                rValor = "'" & Replace(xStr, "'", "''") & "'"
            End If
        Catch lError As Exception
            MsgBox("Function aSqlString" & fCR() & lError.Message, vbExclamation)
        End Try

        Return rValor
    End Function
    ' Torna la data en la que es prepararà la seva cadena a format mm/dd/yyyy i
    ' amb una almohadilla per a que pugui anar en un sentènci SQL
    '
    ' Si  la data és buida (pbDataBuida) retorna NULL
    ' APLICACIO:
    ' Resultat = aSqlDate(Expr As <date> [, xNullSiDataBuida As Boolean=TRUE])
    '
    ' ENTRADES:
    ' Expr Expressió que es vol retornar en un sentènci SQL
    'SORTIDES:
    ' En format mm/dd/yyyy:
    '     #05/31/2010# o bé NULL
    Public Function aSqlDate(xDate As Date, Optional xNullSiDataBuida As Boolean = True) As String
        Dim rValor As String = "NULL"
        Try
            If IsDate(xDate) Then
                ' pbDataBuida is the program's empty-date value. It becomes the bare word NULL, so
                ' the column gets SQL NULL rather than a date.
                If (xDate = pbDataBuida) Or (IsDBNull(xDate)) Then
                    rValor = "NULL"
                Else
                    rValor = Format(xDate, "#MM/dd/yyyy#")
                End If
            Else
                rValor = "NULL"
            End If
        Catch lError As Exception
            MsgBox("Function aSqlDate" & fCR() & lError.Message, vbExclamation)
        End Try

        Return rValor
    End Function

    ' Torna una expressió en punt decimal, útil per a quan passem
    ' un paràmetre en Double o Single en un sentènci SQL.
    '
    ' APLICACIO:
    ' Resultat = aSqlPunt(Expr As <numèric>)
    '
    ' ENTRADES:
    ' Expr Expressió que s'ha de passar a punt decimal.
    '
    ' SORTIDES:
    ' Resultat Canvia en la cadena creada en punts les comes.
    Public Function aSqlPunt(xNumèric As Object) As String
        ' CStr follows the current culture, so under a comma-decimal culture 12.5 is written
        ' "12,5" and turned back into "12.5" here. Under a dot culture the text is unchanged.
        Return Replace(CStr(xNumèric), ",", ".")
    End Function

    ' Torna un 0 per a Falç i un -1 per a Cert, útil per a passar a
    ' paràmetre SQL els camps Boolean que tenen com a valor propi de Visual Basic
    ' Cert o Falç. El formatem en -1 i 0 per a conservar el nostre senyal de cert i
    ' Falç original.
    '
    ' APLICACIO:
    ' Cadena = aSqlBoolean(<boolea>)
    '
    ' ENTRADES:
    ' xBoolean Expressió BOolean que es vol convertir
    '
    ' SORTIDES:
    ' Resultat Valors numèrics en format text
    Public Function aSqlBoolean(xBoolean As Object) As String
        ' -1 is the numeric value of True in VB, so stored booleans read back as True. Any value
        ' IIf treats as true gives "-1".
        Return IIf(xBoolean, "-1", "0")
    End Function

    ' Obre el calendari per a triar una data.
    '
    ' APLICACIO:
    ' Cadena = Calendari(xData As Date)
    '
    ' ENTRADES:
    ' xData Data que triem inicialment.
    '
    ' SORTIDES:
    ' Retorna la data triada.
    '
    ' MÒDULS:
    ' frmCalendari Formulari per a triar la data.
    Public Function Calendari(xData As Date) As Date
        ' The date is passed to and from frmCalendari through pbTriatDate, with the time removed.
        ' If the form leaves pbTriatDate alone, the initial date is returned.
        pbTriatDate = xData.Date
        frmCalendari.ShowDialog()
        Calendari = pbTriatDate
    End Function

    ' Si la data no és vàlida notifica a l'usuari i li dona el valor buit. 
    ' Si la data és vàlida retorna la data en format text. 
    '
    ' APLICACIO: 
    ' xData = ComprovarDates(txtData As Control, [xBlancIsValid As Boolean=FALSE])
    '
    ' ENTRADES: 
    ' txtData   Control per al que s’ha d’examinar si la expressió és una data o no.
    ' xBlancIsValid Cert ens dona per vàlid els valors buits; Falç (per defecte) ho rebutja. 
    ' SORTIDES:
    ' Retorna la data en format text o bé una cadena buida.
    Public Function ComprovarDates(txtData As Control, _
    Optional xBlancIsValid As Boolean = False) _
    As String
        Dim lText As String, lData As String
        lData = ""
        Try
            lText = Trim(txtData.Text)
            ' A blank entry is accepted silently only with xBlancIsValid. Otherwise it becomes
            ' "//" and fails with a message.
            If lText = "" And xBlancIsValid = True Then GoTo FinsTotal
            'Si no hi ha - o / al text suposem dia i mes (any anirà al final)
            If InStr(lText, "/") = 0 And InStr(lText, "-") = 0 Then
                lData = Mid(lText, 1, 2) & "/" & Mid(lText, 3, 2) _
                & "/" & Mid(lText, 5)
            Else
                lData = lText
            End If
            If IsDate(lData) = False Then
                MsgBox(Trad(106, "L'expressió no és una Data") & " : [" & lText & "]", vbExclamation)
                lData = ""
                ' Focus returns to the control so the entry can be corrected, and the caller
                ' receives "".
                txtData.Focus()
            Else
                ' The returned text is the culture's short date form of the parsed value, not the
                ' typed text.
                lData = CStr(CDate(lData))
            End If
        Catch lError As Exception
            MsgBox(lError.Message)
        End Try
FinsTotal:
        ComprovarDates = lData
    End Function

    ' Ens compta el nombre de registres que triem amb una sentència SQL.
    '
    ' APLICACIO:
    ' Long_resultat = ComptarRegistres(xConn As OleDb.OleDbConnection, xSql as String) As Long
    '
    ' ENTRADES:
    ' xConn Connexió a utilitzar.
    ' xSql  Sentència SQL
    '
    ' SORTIDES:
    ' Retorna un Long amb el nombre de registres.
    Public Function ComptarRegistres( _
            xConn As OleDb.OleDbConnection, xSql As String) As Long

        Dim lCmd As OleDb.OleDbCommand
        Dim rComptador As Long = 0
        Try
            ' xSql should return one value, e.g. SELECT COUNT(*), and xConn must already be open.
            ' DBNull gives 0; on an error the SQL is shown and 0 is returned.
            lCmd = New OleDb.OleDbCommand(xSql, xConn)
            rComptador = NullToZero(lCmd.ExecuteScalar())
        Catch lError As Exception
            MsgBox("Error ComptarRegistres" & fCR() & xSql)
        End Try
FinsTotal:
        ComptarRegistres = rComptador
    End Function

    ' Valida o no un número de compte en format text de 20 caràcters.
    ' Valida un número de compte CCC o CC de 20 caràcters en format text
    ' comprovant els dígits de control de la banca matriu i de la sucursal.
    '
    ' APLICACIO :
    ' Resultat = BancBo(xBanc As Object) As Boolean
    ' * Resultat:
    '         Cert: les dues parelles de dígits són correctes.
    '         Falç: almenys una de les parelles de dígits de control és incorrecta.
    ' xBanc: Número de compte en format text de 20 caràcters.
    '
    ' MÒDULS:
    ' modFuncions.dcBanc  Torna un String de 2 dígits que recalcula els dígits de control
    'd’un número de compte de 20 caràcters en format text.
    Public Function BancBo(xBanc As Object) As Boolean
        Dim rCorrecte As Boolean
        ' Concatenating "" turns Nothing or a number into a string before Len and Mid read it.
        xBanc = xBanc & "" 'Ens forci el tipus String.
        ' Positions 9 and 10 of the 20-character CCC hold the control pair. A string of another
        ' length is compared against "XX".
        rCorrecte = (Mid(xBanc, 9, 2) = _
        dcBanc(xBanc))
        BancBo = rCorrecte
    End Function

    ' Si el camp és la data buida, ens retorna DBNull.
    '
    ' APLICACIO:
    ' Data_resultat = DataBuidaToNull(xField As Date) As Object
    '
    ' ENTRADES:
    ' xField Variable amb una data a comprovar
    '
    ' SORTIDES:
    ' Retorna un DBNull si és una data buida o bé la mateixa
    ' data que li hem donat.
    '
    ' MÒDULS:
    ' modValteRen.pbDataBuida
    Public Function DataBuidaToNull(xField As Date) As Object
        If xField = pbDataBuida Then
            DataBuidaToNull = System.DBNull.Value
        Else
            DataBuidaToNull = xField
        End If
    End Function

    ' Torna el Codi de Control d’un número. Calcula els dígits de control de 
    ' l’entitat de crèdit i de la sucursal d’un número de compte de 20 caràcters.
    '
    ' APLICACIÓ:
    ' Resultat = dcBanc(xBanc as Object) As String
    ' * xBanc Cadena de text de 20 caràcters corresponent al Número de Compte.
    '
    ' SORTIDES:
    ' Resultat Un String de 2 caràcters amb el Dígit de Control, o "XX" si no té 20 caràcters.
    Public Function dcBanc(xBanc As Object) As String
        Dim rCadena As String = "XX"
        ' The weights are applied from the rightmost digit leftwards: the last digit takes 6, the
        ' one before it 3, and so on.
        Dim Pesos As Integer() = New Integer() {6, 3, 7, 9, 10, 5, 8, 4, 2, 1}
        Dim lÉs20dígits As Boolean
        Dim lCompte8A0 As String, lCorrecte As String, lIban As String
        Dim lresultat As Object, lResultatSuc As Object, lPosició As Byte
        Dim lComptadorInt As Integer
        Try
            xBanc = xBanc & "" 'Ens forci el tipus String.
            ' Anything other than exactly 20 characters returns "XX", which no pair of digits can
            ' equal in BancBo or IbanBo.
            lÉs20dígits = (Len(xBanc) = 20)
            If lÉs20dígits Then
                lCompte8A0 = Mid(xBanc, 1, 8)
                lCorrecte = Mid(xBanc, 9, 2)
                lIban = Mid(xBanc, 11, 10)
                lresultat = 0
                lResultatSuc = 0
                'Primer: per entitat i sucursal. Es calcula en Base 10, però 11-(resta/11)
                lPosició = 0
                If lÉs20dígits Then
                    ' The 8 bank and branch digits are read right to left, so only the first eight
                    ' weights are used. Val gives 0 for a non-digit instead of failing.
                    For lComptadorInt = 7 To 0 Step -1
                        lresultat = lresultat + (Val(Mid(lCompte8A0, lComptadorInt + 1, 1)) * Pesos(lPosició))
                        lPosició += 1
                    Next lComptadorInt
                    ' 11 minus the remainder leaves 1 to 11. 11 becomes 0 and 10 becomes 1, so the
                    ' result is always one digit. Example: "00000001" sums 1 × 6 = 6, so the digit
                    ' is 11 - 6 = 5.
                    lresultat = 11 - (lresultat Mod 11)
                    If lresultat = 10 Then lresultat = 1
                    If lresultat = 11 Then lresultat = 0
                End If
                rCadena = lresultat & ""

                'Segon: pel número de compte de 10 dígits.
                lPosició = 0
                If lÉs20dígits Then
                    ' The 10 account digits after the control pair use all ten weights, in the
                    ' same right-to-left order.
                    For lComptadorInt = 9 To 0 Step -1
                        lResultatSuc = lResultatSuc + (Val(Mid(lIban, lComptadorInt + 1, 1)) * Pesos(lPosició))
                        lPosició += 1
                    Next lComptadorInt
                    lResultatSuc = 11 - (lResultatSuc Mod 11)
                    If lResultatSuc = 10 Then lResultatSuc = 1
                    If lResultatSuc = 11 Then lResultatSuc = 0
                End If
                ' The first digit covers bank and branch and the second covers the account.
                ' Together they are the pair held at positions 9 and 10 of the CCC.
                rCadena = rCadena & lResultatSuc
            End If
        Catch lError As Exception
            MsgBox("dcbanc de " & xBanc & fCR() & lError.Message, vbExclamation)
        End Try
        dcBanc = rCadena
    End Function

    ' Torna el codi de país i els dígits de control per a composar l'IBAN.
    '
    ' APLICACIO :
    ' Resultat= dcIBAN(xPaís as string, xCcc As String) As String
    'Respecte al càlcul es pot mirar al següent enllaç:
    'www.bundesbank.de/download/zahlungsverkehr/sepa_leitfaden_nl_iban.pdf
    '
    ' ENTRADES:
    ' xCCC número de compte corrent que ha de tenir 20 caràcters.
    ' xPaís Que forma part del codi iBan. Per exemple “ES”.
    '
    ' SORTIDES:
    ' El codi de país i 2 dígits amb el número de control per a iBan.
    Public Function dcIBAN(xPaís As String, xCCC As String) As String
        ' Returns the country code followed by the two check digits, e.g. "ES07". The account
        ' itself is not part of the result.
        Dim rDcIban As String = ""
        Dim lCâdena As String
        Dim lResidu, lResultatIBan As Integer
        Dim lTrosIban As String, lAlfabet As String
        Dim lApuntador As Integer
        Try
            ' Spaces are removed so a grouped account can be passed. Any other non-digit left in
            ' xCCC makes CInt throw; the message is shown and "" is returned.
            xCCC = Replace(xCCC, " ", "")
            lAlfabet = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
            ' Each country letter becomes its alphabet position plus 9, so A=10 and Z=35. For "ES"
            ' the tail appended is "14" & "28" & "00", i.e. 142800. vbBinaryCompare is case
            ' sensitive, so xPaís must be upper case: a letter not found gives 0 + 9 = 9.
            lCâdena = xCCC _
            & CStr((InStr(1, lAlfabet, Microsoft.VisualBasic.Left(xPaís, 1), vbBinaryCompare)) + 9) _
            & CStr((InStr(1, lAlfabet, Microsoft.VisualBasic.Right(xPaís, 1), vbBinaryCompare)) + 9) _
            & "00"
            ' The remainder is carried one digit at a time, so the text converted never has more
            ' than three digits (at most 96 followed by 9, i.e. 969). It fits an Integer however
            ' long the account is.
            For lApuntador = 1 To Microsoft.VisualBasic.Len(lCâdena)
                ' Calculem el mòdul 97 dígit a dígit per a no desbordar.
                lTrosIban = CStr(lResidu) & Mid(lCâdena, lApuntador, 1)
                lResidu = CInt(lTrosIban) Mod 97
            Next
            ' 98 minus the remainder gives 2 to 98. Format "00" pads single values, so 7 becomes
            ' "07".
            lResultatIBan = 98 - lResidu
            rDcIban = xPaís & Format(lResultatIBan, "00")
        Catch lError As Exception
            MsgBox("dcIBAN de " & xPaís & " " & xCCC & fCR() & lError.Message)
        End Try
        dcIBAN = rDcIban
    End Function

    ' Torna el DC d’un Identificador d’un creditor al Sepa a partir del seu NIF i codi país
    '
    ' APLICACIO:
    ' Resultat = dcIdentificadorSEPA(xNif As String, Optional xPaís As String ="ES") As String
    ' xNif NIF del creditor
    ' xPais, ES per defecte indicat per a empreses espanyoles o bé les que hagin d'amparar-se
    ' amb normativa comunitària
    '
    ' SORTIDES:
    ' 2 dígits amb el número de control
    Public Function dcIdentificadorSEPA( _
            xNif As String,
            Optional xPaís As String = "ES") As String

        Dim rDC As String
        Dim lCadena As String = ""
        Dim lCadena2 As String = ""
        rDC = ""
        Dim lCarácter As String
        Dim lApuntador As Integer
        Try
            ' The NIF is trimmed and upper-cased, then the country code and "00" are appended.
            ' Characters other than 0-9 and A-Z match no Case and are dropped, so inner spaces or
            ' hyphens do not change the result.
            lCadena = UCase(Trim(xNif)) & UCase(xPaís) & "00"
            For lApuntador = 1 To Len(lCadena)
                lCarácter = Mid(lCadena, lApuntador, 1)
                ' Example: "B12345678" with "ES" becomes 11, 12345678, 14, 28, 00, i.e. the digit
                ' string 1112345678142800.
                Select Case lCarácter
                    'Els números queden inmutables, les lletres passen a 2 dígits.
                    'A=10, B=11, etc. Fins al 35, que vol dir la Z.
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        lCadena2 = lCadena2 & lCarácter
                    Case "A"
                        lCadena2 = lCadena2 & "10"
                    Case "B"
                        lCadena2 = lCadena2 & "11"
                    Case "C"
                        lCadena2 = lCadena2 & "12"
                    Case "D"
                        lCadena2 = lCadena2 & "13"
                    Case "E"
                        lCadena2 = lCadena2 & "14"
                    Case "F"
                        lCadena2 = lCadena2 & "15"
                    Case "G"
                        lCadena2 = lCadena2 & "16"
                    Case "H"
                        lCadena2 = lCadena2 & "17"
                    Case "I"
                        lCadena2 = lCadena2 & "18"
                    Case "J"
                        lCadena2 = lCadena2 & "19"
                    Case "K"
                        lCadena2 = lCadena2 & "20"
                    Case "L"
                        lCadena2 = lCadena2 & "21"
                    Case "M"
                        lCadena2 = lCadena2 & "22"
                    Case "N"
                        lCadena2 = lCadena2 & "23"
                    Case "O"
                        lCadena2 = lCadena2 & "24"
                    Case "P"
                        lCadena2 = lCadena2 & "25"
                    Case "Q"
                        lCadena2 = lCadena2 & "26"
                    Case "R"
                        lCadena2 = lCadena2 & "27"
                    Case "S"
                        lCadena2 = lCadena2 & "28"
                    Case "T"
                        lCadena2 = lCadena2 & "29"
                    Case "U"
                        lCadena2 = lCadena2 & "30"
                    Case "V"
                        lCadena2 = lCadena2 & "31"
                    Case "W"
                        lCadena2 = lCadena2 & "32"
                    Case "X"
                        lCadena2 = lCadena2 & "33"
                    Case "Y"
                        lCadena2 = lCadena2 & "34"
                    Case "Z"
                        lCadena2 = lCadena2 & "35"
                End Select
            Next
            Dim lNombre As Long
            ' The digit string is converted implicitly to Long. Up to 18 digits always fit; a
            ' longer string overflows, is caught, and leaves the result "".
            lNombre = lCadena2
            ' Mod binds tighter than the subtraction, so this is 98 - (lNombre Mod 97), giving 2
            ' to 98 padded to two digits.
            rDC = Format(98 - lNombre Mod 97, "00")
        Catch lError As Exception
            MsgBox("dcIdentificadorSEPA" & fCR() & lError.Message, vbExclamation)
        End Try
        dcIdentificadorSEPA = rDC
    End Function

    ' Ens fa una divisió en Double i en el cas de que el divisor sigui 0, ens retorna 0.
    '    Way of use:
    '    VariableD = Divideix(A as Double, B As Double)
    Public Function Divideix(xDivident As Double, xDivisor As Double) As Double
        ' A zero divisor returns 0 instead of Infinity or NaN.
        If xDivisor = 0 Then
            Divideix = 0
        Else
            Divideix = xDivident / xDivisor
        End If
    End Function

    ' Torna un número de salts de línia Chr(13) & Chr(10) útils quan posem missatges.
    '
    ' APLICACIO:
    ' Cadena_resultat = fCR([xLínies As Integer=1])
    '
    ' ENTRADES:
    ' xLínies Número de vegades que es repetirà el salt de línia.
    '
    ' SORTIDES:
    ' Cadena amb un número de salts de línia.
    Public Function fCR(Optional xLínies As Integer = 1) As String
        Dim lApuntador As Integer, lText As String
        lText = Chr(13) & Chr(10)
        ' The loop starts at 2, so an xLínies of 1, 0 or less still gives one line break, while
        ' fCR(2) gives two.
        For lApuntador = 2 To xLínies
            lText = lText & Chr(13) & Chr(10)
        Next
        fCR = lText
    End Function

    ' Separador Català{ES}Castellà dels textos de Trad.
    Public Const fES As String = "{ES}"

    ' Permet desar unes determinades propietats del formulari per a poder-les recuperar
    ' en properes sessions.
    '
    ' APLICACIÓ:
    '    Call FormSettingsDesar(xFormName As String, xLeft As Long, xTop As Long, xWidth As Long, xHeight As Long)
    '
    '     xFormName Nom del formulari
    '     xLeft xTop xWidth xHeight Valors de les propietats del formulari que desarem.
    '
    ' MÒDULS:
    '     Interaction.SaveSetting Registra en el registre les propietats
    Public Sub FormSettingsDesar(xFormName, xLeft, xTop, xWidth, xHeight)
        ' SaveSetting writes under the current user's VB and VBA Program Settings key for the
        ' product. Each key is the form name followed by Top, Left, Width or Height.
        SaveSetting(Application.ProductName, "Forms", xFormName & "Top", xTop.ToString)
        SaveSetting(Application.ProductName, "Forms", xFormName & "Left", xLeft.ToString)
        SaveSetting(Application.ProductName, "Forms", xFormName & "Width", xWidth.ToString)
        SaveSetting(Application.ProductName, "Forms", xFormName & "Height", xHeight.ToString)
    End Sub

    ' Permet recuperar determinades propietats del formulari que ha estat designat per
    ' aquesta funcionalitat. Hi intervenen la posició i el tamany. Hi podem intervenir
    ' valors per omissió comparant-ne els valor desat en el registre amb els valors per
    ' omissió en condicions vàlides
    '
    ' APLICACIÓ:
    '    xTop = FormSettingTop(xFormName As String, xDefault As Long, xMin As Long, xMax As Long) As Long
    '    xLeft = FormSettingLEft(xFormName As String, xDefault As Long, xMin As Long, xMax As Long) As Long
    '    xWidth = FormSettingWidth(xFormName As String, xDefault As Long, xMin As Long, xMax As Long) As Long
    '    xHeight = FormSettingHeight(xFormName As String, xDefault As Long, xMin As Long, xMax As Long) As Long
    '
    '     xFormName Nom del Formulari
    '     xDefault valor per defecte
    '     xMin Valor mínim acceptable
    '     xMax Valor màxim acceptable
    '
    ' SORTIDA:
    '    Valors de les propietats Top,Left,Width i Height
    Public Function FormSettingTop(xFormName, xDefault, xMin, xMax) As Integer
        Dim rTop As Integer
        ' The stored text is converted to Integer, so it must be numeric. When nothing is stored,
        ' xDefault is used.
        rTop = GetSetting(Application.ProductName, "Forms", xFormName & "Top", xDefault)
        ' The value is raised to xMin first and then lowered to xMax, so if xMin exceeds xMax the
        ' result is xMax. Example: a stored -300 with a range of 0 to 800 gives 0.
        rTop = Math.Max(rTop, xMin)
        rTop = Math.Min(rTop, xMax)
        FormSettingTop = rTop
    End Function

    Public Function FormSettingLeft(xFormName, xDefault, xMin, xMax) As Integer
        Dim rLeft As Integer
        rLeft = GetSetting(Application.ProductName, "Forms", xFormName & "Left", xDefault)
        rLeft = Math.Max(rLeft, xMin)
        rLeft = Math.Min(rLeft, xMax)
        FormSettingLeft = rLeft
    End Function

    Public Function FormSettingWidth(xFormName, xDefault, xMin, xMax) As Integer
        Dim rWidth As Integer
        rWidth = GetSetting(Application.ProductName, "Forms", xFormName & "Width", xDefault)
        rWidth = Math.Max(rWidth, xMin)
        rWidth = Math.Min(rWidth, xMax)
        FormSettingWidth = rWidth
    End Function

    Public Function FormSettingHeight(xFormName, xDefault, xMin, xMax) As Integer
        Dim rHeight As Integer
        rHeight = GetSetting(Application.ProductName, "Forms", xFormName & "Height", xDefault)
        rHeight = Math.Max(rHeight, xMin)
        rHeight = Math.Min(rHeight, xMax)
        FormSettingHeight = rHeight
    End Function

    ' Comprova si un número de compte corrent d’IBan està ben format i que bàsicament
    ' els dígits de control siguin correctes.
    '
    ' APLICACIO :
    ' Resultat= IbanBo(xIban as String, xBlancÉsBo As Boolean) As Boolean
    '
    ' xIban Número d’Iban amb una extensió de 24 caràcters de format text.
    ' xBlancÉsBo Valor de retorn que assumirem si el que ens donen és un camp buid.
    '
    ' SORTIDES:
    ' Cert si és vàlid o Falç si és incorrecte.
    Public Function IbanBo(xIban As String, xBlancÉsBo As Boolean) As Boolean
        Dim rValor As Boolean
        Dim lPaís As String, lControl As String, lCcc As String
        Dim lDigitControl As String
        Dim lCarácter As Integer
        rValor = False
        Try
            ' An empty string returns xBlancÉsBo. Nothing also equals "" in a VB comparison, so it
            ' takes the same branch.
            If xIban = "" Then
                rValor = xBlancÉsBo
            Else
                ' Strings of 10 characters or fewer are rejected without further checks.
                If Len(xIban) > 10 Then
                    lPaís = Microsoft.VisualBasic.Left(xIban, 2)
                    lControl = Mid(xIban, 3, 2)
                    lCcc = Mid(xIban, 5)
                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Microsoft.VisualBasic.Left(lPaís, 1)) = 0 Then GoTo Fallada
                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Microsoft.VisualBasic.Right(lPaís, 1)) = 0 Then GoTo Fallada
                    ' From position 3 on only digits are allowed. Spaces or letters there make the
                    ' IBAN fail, so pass it without separators.
                    For lCarácter = 3 To Len(xIban)
                        If InStr("0123456789", Mid(xIban, lCarácter, 1)) = 0 Then GoTo Fallada
                    Next lCarácter
                    ' Only Spanish IBANs are checked further. They must be 24 characters, and the
                    ' control pair at positions 9 and 10 of the 20-digit account must match
                    ' dcBanc. Positions 3 and 4 take no part in the comparison. Other countries
                    ' pass on format alone.
                    If lPaís = "ES" Then
                        If Len(xIban) = 24 Then
                            lDigitControl = Mid(lCcc, 9, 2)
                            If lDigitControl = dcBanc(lCcc) Then rValor = True
                        End If
                    Else
                        rValor = True
                    End If
                End If
            End If
        Catch lError As Exception
            'Aquí convé que es suporti l'error. Millor deixar-hi un false.
        End Try
' Every GoTo Fallada leaves rValor False, and an exception does the same.
Fallada:
        IbanBo = rValor
    End Function

    ' Torna el text en majúscules, substituint les lletres accentuades i alguns
    ' signes per caràcters equivalents i els caràcters no vàlids per "?".
    '
    ' APLICACIÓ:
    ' MajNoAccents(xText As String) As String
    '
    ' xText Text a tractar i convertir.
    '
    ' SORTIDES:
    ' Text normalitzat.
    Public Function MajNoAccents(xText As String) As String
        Dim rcText As String, lVàlids As String, lLets As String, _
        ConAccent As String, NoAccent As String, lCarácter As String
        Dim lPosició As Integer
        Dim lPosició2 As Integer
        rcText = ""
        lVàlids = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789/-?:().,+ "
        ' ConAccent and NoAccent are matched by position and must stay the same length. A
        ' character added to one needs its replacement at the same place in the other.
        ConAccent = "ÀÁÈÉËÍÏÒÓÚÜàáªèéëíïòóºúü_'·ÇçÑñ"
        NoAccent = "AAEEEIIOOUUaaaeeeiiooouu-,.CcNn"
        ' Upper-casing first means lower-case accented letters are converted before the lookup.
        xText = UCase(xText)
        For lPosició = 1 To Len(xText)
            lCarácter = Mid(xText, lPosició, 1)
            lPosició2 = InStr(ConAccent, lCarácter)
            If lPosició2 = 0 Then
                lPosició2 = InStr(lVàlids, lCarácter)
                If lPosició2 <> 0 Then
                    rcText = rcText & lCarácter
                Else
                    ' A character in neither list becomes "?", so every input character yields
                    ' exactly one output character. Example: "Pça. d'Ot" gives "PCA. D,OT".
                    rcText = rcText & "?"
                End If
            Else
                lLets = Mid(NoAccent, lPosició2, 1)
                rcText = rcText & lLets
            End If
        Next
        MajNoAccents = rcText
    End Function

    ' Analitza l’estructura dels caràcters de la cadena.
    ' Per als prefixos de país de la UE comprova la longitud i, en la majoria, que
    ' a partir de la 3a posició només hi hagi dígits.
    ' Si no és vàlid i la cadena té 9 caràcters, comprova l'estructura d'un NIF o CIF
    ' espanyol: si comença per un dígit o per K, L, M, X, Y o Z, comprova la lletra del NIF, i
    ' si no, el caràcter de control del CIF.
    '
    ' APLICACIONS;
    ' FuncordValidada = NifCifBo(xCadena As String) As Boolean
    ' xCadena És el número que es vol validar.
    '
    ' SORTIDES:
    ' Si és vàlid el número o no de Contribuent
    Public Function NifCifBo(xCadena As String) As Boolean
        Dim Origen As String
        Dim rValidada As Boolean
        Dim lNomésDígits As Boolean
        Dim longitud As Integer
        Dim lápuntador As Byte

        rValidada = False
        Try
            ' longitud counts only the characters after the two-letter country prefix.
            longitud = Len(xCadena) - 2
            lNomésDígits = True
            ' lNomésDígits is True only when every character from the third on is a digit. An
            ' entry of two characters or fewer leaves it True.
            For lápuntador = 3 To Len(xCadena) 'Comprovem que el que no sigui la 1a i 2a posició. Ha d'ésser numéric.
                If Mid(xCadena, lápuntador, 1) < "0" Or Mid(xCadena, lápuntador, 1) > "9" Then lNomésDígits = False
            Next
            Origen = Left(xCadena, 2)
            ' Some prefixes (AT, CY, GB, NL, IE) check length only, so letters after the prefix
            ' are accepted there.
            Select Case Origen
                ' Alemanya
                Case "DE"
                    rValidada = (longitud = 9) And lNomésDígits
                Case "AT" ' Austria
                    rValidada = longitud = 9
                    ' Bèlgica
                Case "BE"
                    rValidada = (longitud = 9) And lNomésDígits
                    ' Bulgària
                Case "BG"
                    rValidada = ((longitud = 9 Or longitud = 10) And lNomésDígits)
                    ' Xipre
                Case "CY"
                    rValidada = longitud = 9
                    ' República Txeca
                Case "CZ"
                    rValidada = (longitud = 8 Or longitud = 9 Or longitud = 10) And lNomésDígits
                Case "DK" ' Dinamarca
                    rValidada = (longitud = 8) And lNomésDígits
                Case "EE" ' Estònia
                    rValidada = (longitud = 9) And lNomésDígits
                Case "FI" ' Finlàndia
                    rValidada = (longitud = 8) And lNomésDígits
                Case "FR" ' França 
                    rValidada = (longitud = 11) And lNomésDígits
                    ' Grècia         
                Case "EL"
                    rValidada = (longitud = 9) And lNomésDígits
                Case "GB" ' Gran Bretanya
                    rValidada = (longitud = 5 Or longitud = 9 Or longitud = 12)
                Case "NL" ' Països Baixos
                    rValidada = longitud = 12
                Case "HU" ' Hongria
                    rValidada = (longitud = 8) And lNomésDígits
                Case "IT" ' Itàlia
                    rValidada = (longitud = 11) And lNomésDígits
                Case "IE" ' Irlanda
                    rValidada = (longitud = 8)
                Case "LT" ' Lituania
                    rValidada = ((longitud = 9 Or longitud = 12) And lNomésDígits)
                Case "LU" ' Luxemburg
                    rValidada = (longitud = 8) And lNomésDígits
                Case "LV" ' Letónia
                    rValidada = (longitud = 11) And lNomésDígits
                Case "MT" ' Malta
                    rValidada = (longitud = 8) And lNomésDígits
                Case "PL" ' Polónia
                    rValidada = (longitud = 10) And lNomésDígits
                Case "PT" ' Portugal
                    rValidada = (longitud = 9) And lNomésDígits
                Case "RO" ' Romania
                    rValidada = (longitud >= 2 And longitud <= 10) And lNomésDígits
                Case "SE" ' Suècia
                    rValidada = (longitud = 12) And lNomésDígits
                Case "SI" ' Eslovènia
                    rValidada = (longitud = 8) And lNomésDígits
                Case "SK" ' Eslovàquia
                    rValidada = (longitud = 10) And lNomésDígits
            End Select

            'Circuit per al NIF o CIF espanyol
            If rValidada = False And Len(xCadena) = 9 Then
                Dim Lletres As String, Numèriques As String, lPuntador As Byte
                Numèriques = "1234567890"
                Lletres = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                For lPuntador = 1 To 9
                    ' Any character outside the digits and upper-case A-Z returns False at once.
                    If InStr(Numèriques & Lletres, Mid(xCadena, lPuntador, 1)) = 0 Then GoTo FiNifCifBo
                Next lPuntador
                If InStr(Numèriques, Left(xCadena, 1)) <> 0 Then
                    ' For an entry starting with a digit, the first eight characters must be
                    ' digits. The ninth is the control letter, taken from the table at (number mod
                    ' 23) + 1 because Mid is 1-based. Example: 12345678 mod 23 = 14, position 15
                    ' is "Z", so 12345678Z passes. A letter within the first eight makes CLng
                    ' throw; the message is shown and False is returned.
                    rValidada = (Right(xCadena, 1) = Mid("TRWAGMYFPDXBNJZSQVHLCKE", CLng(Left(xCadena, 8)) Mod 23 + 1, 1))
                ElseIf InStr("KLMXYZ", Left(xCadena, 1)) <> 0 Then
                    ' An NIE, or a K, L or M NIF, takes the same control letter. Its initial counts as 0,
                    ' Y as 1 and Z as 2, so X1234567L passes.
                    rValidada = (Right(xCadena, 1) = Mid("TRWAGMYFPDXBNJZSQVHLCKE", CLng(Mid("000012", InStr("KLMXYZ", Left(xCadena, 1)), 1) & Mid(xCadena, 2, 7)) Mod 23 + 1, 1))
                Else

                    ' lCalculDC is a Byte. The largest possible sum is 4 × 9 + 3 × 9 = 63, so it
                    ' cannot overflow.
                    Dim lPesos As String, lCalculDC As Byte
                    Dim lDCNif As String
                    ' lPesos is a lookup by digit: digit d reads character d + 1, so 7 reads "5".
                    ' It applies to positions 2, 4, 6 and 8; positions 3, 5 and 7 are added as
                    ' they are.
                    lPesos = "0246813579"
                    lCalculDC = 0
                    For lPuntador = 2 To 6 Step 2
                        lCalculDC += Val(Mid(lPesos, Val(Mid(xCadena, lPuntador, 1)) + 1, 1))
                        lCalculDC += Val(Mid(xCadena, lPuntador + 1, 1))
                    Next lPuntador
                    lCalculDC += Val(Mid(lPesos, Val(Mid(xCadena, 8, 1)) + 1, 1))
                    ' Example: a sum of 23 gives 10 - 3 = 7, so lDCNif is "G7". A sum ending in 0
                    ' gives 10, which is handled as "J0".
                    lCalculDC = 10 - lCalculDC Mod 10
                    If lCalculDC = 10 Then
                        lDCNif = "J0"
                    Else
                        lDCNif = Chr(lCalculDC + 64) & Trim(Str(lCalculDC))
                    End If

                    rValidada = (Right(xCadena, 1) = Left(lDCNif, 1) Or Right(xCadena, 1) = Right(lDCNif, 1))
                End If
            End If
        Catch lError As Exception
            MsgBox(lError.Message)
        End Try
FiNifCifBo:
        Return rValidada
    End Function

    ' Comprova si un NIF/CIF és d'un país intracomunitari
    '
    ' APLICACIÓ:
    ' NIFCorrecteEnUE = NifCifComunitari(xCadena As String) As Boolean
    ' xCadena És el número que es vol comprovar.
    '
    ' SORTIDES:
    ' Si és vàlid el número o no de Contribuent. Només es miren els dos primers caràcters que han de ser
    ' un dels codis de país de la UE de la llista.
    ' No es comprova els dígits de l'interior de la cadena.
    Public Function NifCifComunitari(xCadena As String) As Boolean
        Dim Origen As String
        Dim rValidada As Boolean
        Origen = Left(xCadena, 2)
        ' Only the first two characters are compared, case sensitive. "ES" is not in the list, so
        ' Spanish identifiers return False.
        Select Case Origen
            ' Alemanya
            Case "DE"
                rValidada = True
            Case "AT" ' Austria
                rValidada = True
            Case "BE"
                rValidada = True
                ' Bulgària
            Case "BG"
                rValidada = True
                ' Xipre
            Case "CY"
                rValidada = True
                ' República Txeca
            Case "CZ"
                rValidada = True
            Case "DK" ' Dinamarca
                rValidada = True
            Case "EE" ' Estònia
                rValidada = True
            Case "FI" ' Finlàndia
                rValidada = True
            Case "FR" ' França 
                rValidada = True
                ' Grècia         
            Case "EL"
                rValidada = True
            Case "GB" ' Gran Bretanya
                rValidada = True
            Case "NL" ' Països Baixos
                rValidada = True
            Case "HU" ' Hongria
                rValidada = True
            Case "IT" ' Itàlia
                rValidada = True
            Case "IE" ' Irlanda
                rValidada = True
            Case "LT" ' Lituania
                rValidada = True
            Case "LU" ' Luxemburg
                rValidada = True
            Case "LV" ' Letónia
                rValidada = True
            Case "MT" ' Malta
                rValidada = True
            Case "PL" ' Polónia
                rValidada = True
            Case "PT" ' Portugal
                rValidada = True
            Case "RO" ' Romania
                rValidada = True
            Case "SE" ' Suècia
                rValidada = True
            Case "SI" ' Eslovènia
                rValidada = True
            Case "SK" ' Eslovàquia
                rValidada = True
        End Select

        NifCifComunitari = rValidada

    End Function

    ' Torna un Nif o Cif en majúscules, sense espais, guions ni punts.
    '
    ' APLICACIO:
    ' Resultat = NifReparar(xCadena) as String
    '
    ' ENTRADES:
    ' xCadena Cadena que volem reparar.
    Public Function NifReparar(xCadena As String) As String
        Dim rValor As String
        ' Example: " b-12.345.678 " becomes "B12345678", the form NifCifBo expects.
        rValor = Trim(UCase(xCadena))
        rValor = Replace(rValor, " ", "")
        rValor = Replace(rValor, "-", "")
        rValor = Replace(rValor, ".", "")
        NifReparar = rValor
    End Function

    ' Si el camp és Null ens retorna Data buida de pbDataBuida.
    '
    ' APLICACIO:
    ' Data_resultat = NullToDataBuida(xField As Object) As Date
    '
    ' ENTRADES:
    ' xField Camp Null el qual comprovem.
    '
    ' SORTIDES:
    ' Retorna la Data buida si és Null el camp examinat o bé la mateixa data
    ' que li hem donat.
    '
    ' MÒDULS:
    ' modValteRen.pbDataBuida
    Public Function NullToDataBuida(xField As Object) As Date
        If IsDBNull(xField) Then
            NullToDataBuida = pbDataBuida
        Else
            ' Non-null values go through CDate, so text or numbers must be convertible to a date.
            NullToDataBuida = CDate(xField)
        End If
    End Function

    ' Si el camp és Null ens retorna 0.
    '
    ' APLICACIO:
    ' Numèric_resultat = NullToZero(xField As Object) As Object
    '
    ' ENTRADES:
    ' xField Camp Null el qual comprovem.
    '
    ' SORTIDES:
    ' Retorna un 0 si és Null el camp examinat o bé el mateix valor que ens
    ' hem entrat si és un valor vàlid i diferent de Null.
    Public Function NullToZero(xField As Object) As Object
        If IsDBNull(xField) Then
            NullToZero = 0
        Else
            ' Non-null values are returned unchanged, keeping their own type.
            NullToZero = xField
        End If
    End Function

    ' The account row for xCodi in xTaula (keyed on ComCodi), or a detached row holding only that
    ' code when the account is missing, so that a tree shows a missing ancestor by its code.
    Public Function FilaAvantpassat(ByVal xTaula As DataTable, ByVal xCodi As String) As DataRow
        Dim xFila As DataRow = xTaula.Rows.Find(xCodi)
        If xFila Is Nothing Then
            xFila = xTaula.NewRow()
            xFila("ComCodi") = xCodi
        End If
        Return xFila
    End Function

    ' Ens retorna un tipus Double el valor de propietat Valor d’un objecte i no haurem de tenir en compte si els separadors decimals són punts o comes.
    '
    ' APLICACIO:
    ' DoubleNum = fObjToDbl(xObj As Object) As Double
    '
    ' ENTRADES:
    ' xObj Object que conté la propietat Value que volem tornar.
    '
    ' SORTIDES:
    ' Retorna un tipus Double, o 0 si el valor no és numèric.
    Public Function fObjToDbl(xObj As Object) As Double
        fObjToDbl = 0
        ' xObj is late bound and must expose a Value property. IsNumeric and CDbl both use the
        ' current culture, and a non-numeric value gives 0.
        If IsNumeric(xObj.value) Then fObjToDbl = CDbl(xObj.value)
    End Function

    ' Ens retorna un tipus Single el valor de propietat Valor d’un objecte i no haurem
    ' de tenir en compte si els separadors decimals són punts o comes.
    '
    ' APLICACIO:
    ' SingleNum = fObjToSng(xObj As Object) As Single
    '
    ' ENTRADES:
    ' xObj El controlador del qual demanem que ens doni la propietat Valor.
    '
    ' SORTIDES:
    ' Retorna un tipus Single, o 0 si el valor no és numèric.
    Public Function fObjToSng(xObj As Object) As Single
        fObjToSng = 0
        If IsNumeric(xObj.value) Then fObjToSng = CSng(xObj.value)
    End Function

    ' Ens retorna un tipus Long el valor de propietat Valor d’un objecte i no haurem
    ' de tenir en compte si els separadors decimals són punts o comes.
    '
    ' APLICACIO:
    ' LongNum = fObjToLng(xObj As Object) As Long
    '
    ' ENTRADES:
    ' xObj El controlador del qual demanem que ens doni la propietat Valor.
    '
    ' SORTIDES:
    ' Retorna un tipus Long, o 0 si el valor no és numèric.
    Public Function fObjToLng(xObj As Object) As Long
        fObjToLng = 0
        If IsNumeric(xObj.value) Then fObjToLng = CLng(xObj.value)
    End Function

    ' Si ens canvia el punt d’una cadena numèrica per coma s’utilitza per tal de poder
    ' traduir els punts decimals de cadenes creades en VisuaL Basic 6 de quan s’utilitzava
    ' aquelles com a separadors decimals al que s’ha imposat per Visual Basic.net, que segons
    ' les opcions regionals és la coma.
    '
    ' APLICACIO:
    ' Resultat = PuntToComa(xStr As String, [xMostrarAvisos As Boolean=True) As String
    '
    ' ENTRADES:
    ' xStr Cadena que es pot analitzar, el format vàlid és [edecimal][separador][decimal]
    ' Ex: 12,234.88
    ' xMostrarAvisos Possibilita l'enviament de missatges d'error al operari o executar-se
    ' de forma silenciosa per a la pre-validació. Si no es manifesta res o bé es fa cridar amb
    ' xMostrarAvisos=True el error és visualitzable, si es fa cridar amb xMostrarAvisos=False,
    ' no.
    '
    ' SORTIDES:
    ' Resultat La cadena numèrica amb les correccions de formes.
    '
    ' MÒDULS:
    ' pbSeparadorDecimal. Constant pública de format numèric
    Public Function PuntToComa(xStr As String, Optional xMostrarAvisos As Boolean = True) As String
        Dim lValor As String
        Dim lPuntador As Integer
        Dim lMissatges As String
        Dim lPuntFet As Boolean, lTotBé As Boolean
        Dim lAuxStr As String

        lAuxStr = Trim(xStr)
        lAuxStr = Replace(lAuxStr, ".", pbSeparadorDecimal)
        lAuxStr = Replace(lAuxStr, ",", pbSeparadorDecimal)

        lMissatges = ""
        lPuntFet = False
        lTotBé = True

        lValor = Trim(xStr & "")

        ' An empty or blank input yields "0" without a message.
        If Len(lValor) = 0 Then
            lAuxStr = "0"
        Else
            lAuxStr = ""
        End If

        ' The string is scanned from the right so that only the last dot or comma becomes the
        ' decimal separator; earlier ones are dropped as group separators. Example with
        ' pbSeparadorDecimal ",": "12,234.88" gives "12234,88".
        For lPuntador = Len(lValor) To 1 Step -1
            If lTotBé = False Then Exit For
            Dim lCar = Mid(lValor, lPuntador, 1)
            Select Case lCar
                Case ".", ","
                    If Not lPuntFet Then
                        lAuxStr = pbSeparadorDecimal & lAuxStr
                        lPuntFet = True
                    End If
                Case "0" To "9"
                    lAuxStr = Mid(lValor, lPuntador, 1) & lAuxStr
                ' Spaces inside the number are skipped.
                Case " "
                Case "-"
                    ' lValor is trimmed, so a minus is accepted only as the first non-blank
                    ' character. Anywhere else it rejects the value.
                    If lPuntador = 1 Then
                        lAuxStr = "-" & lAuxStr
                    Else
                        lMissatges = Trad(107.002, "El signe menys, només al principi.")
                        lTotBé = False
                    End If
                Case Else
                    lMissatges = Trad(107.003, "Conté caràcters no vàlids.")
                    lTotBé = False
            End Select
        Next
        ' After any rejected character the result is "0". A message is shown only when
        ' xMostrarAvisos is True.
        If lTotBé = False Then
            lMissatges = Trad(107.004, "L'expressió no és vàlida") & " : [" & lValor & "] " & fCR(2) & lMissatges
            If xMostrarAvisos Then MsgBox(lMissatges, vbExclamation)
            lAuxStr = "0"
            GoTo fiPuntToComa
        End If
        ' A lone separator or a lone minus sign becomes "0".
        If lAuxStr = pbSeparadorDecimal Or lAuxStr = "-" Then
            lAuxStr = "0"
        End If
fiPuntToComa:
        PuntToComa = lAuxStr
    End Function

    ' Per a poder passar cadenes en projectes desenvolupats amb Visual Basic .Net el
    '       programador no s’ha de preocupar si els següents sistemes canviarà el
    'decimal en les diferents configuracions regionals de Windows. Sense haver de tenir-ho
    '       en compte, pot utilitzar la funció com si sempre fos americà (amb punt decimal) i ens el
    'traduirà a coma o viceversa, just al contrari del que ho fa la funció PuntToComa.
    '
    ' APLICACIO:
    ' Resultat = cPuntToComa(xString As String) As String
    '
    ' ENTRADES:
    ' xString Cadena amb punt o coma decimal.
    '
    ' SORTIDES:
    ' Resultat Canvia de punts a comes o de comes a punts (Anglès) segons els propis de Windows.
    '
    ' MÒDULS:
    ' pbSeparadorDecimal. Constant pública de format numèric.
    Public Function cPuntToComa(xString As String) As String
        ' Every dot (or comma) is replaced, so the input should hold no group separators. Example
        ' under a comma locale: "1234.5" becomes "1234,5".
        If pbSeparadorDecimal = "," Then
            cPuntToComa = Replace(xString, ".", ",")
        Else
            cPuntToComa = Replace(xString, ",", ".")
        End If
    End Function


    ' Converteix un [Enter] en [Tab].
    '
    ' APLICACIO:
    ' Tabula(xKeyChar As String)
    '
    ' ENTRADES:
    ' xKeyChar És un caràcter que se li assigna directament en un control mitjançant les
    ' instrucció KeyPress Handles Control.KeyPress.
    '
    ' SORTIDES:
    ' Envia un Tab si xKeyChar és un [Enter].
    Public Sub Tabula(xKeyChar As String)
        ' Enter arrives as character 13, which equals Keys.Enter. A Tab is sent so that focus
        ' moves to the next control.
        If Asc(xKeyChar) = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
            xKeyChar = vbNullChar
        End If
    End Sub
    ' Dona format a una versió de programa, completant amb zeros a l'esquerra
    ' les parts d'un sol dígit.
    '
    ' APLICACIO:
    '     Resultat = VersióFormat(xVersió As String) As String
    '
    '     xVersió Versió amb les parts separades per punts.
    '
    ' SORTIDES:
    ' Resultat La versió amb cada part d'almenys 2 dígits.
    Public Function VersióFormat(xVersió As String) As String
        ' Conté 4 parts separades per punts. 1a: Any. 2a: Mes.
        ' 3a: revisions. 4a: Compilació.
        Dim lVersió() As String, rcVersió As String, lEnter As String
        rcVersió = ""
        lVersió = Split(xVersió, ".")
        For Each lEnter In lVersió
            ' Only parts shorter than two characters are padded; longer parts stay as they are and
            ' empty ones become "00". Example: "1.2.10" gives "01.02.10".
            If Len(lEnter) < 2 Then lEnter = Microsoft.VisualBasic.Right("00" & lEnter, 2)
            If rcVersió <> "" Then rcVersió = rcVersió & "."
            rcVersió = rcVersió & lEnter
        Next
        VersióFormat = rcVersió
    End Function

    ' Convertim una lletra amb majúscules en un número que es pot utilitzar com a
    ' apuntador numèric. És útil per a establir fórmules
    '
    ' APLICACIO:
    ' Resultat = XlsColAZtoNum(xAZ As String) As Integer
    '
    ' xAZ Lletra que es va a convertir.
    '
    ' SORTIDES:
    ' Resultat Ens torna el valor numèric corresponent al de la lletra donada.
    Public Function XlsColAZtoNum(xAZ As String) As Integer
        Dim rColNum As Integer, rColAZ As String
        rColAZ = Trim(xAZ)
        If rColAZ <> "" Then
            ' A=1 to Z=26. With two letters the value is first × 26 + second, so "AB" is 28. The
            ' input should be letters only.
            rColNum = Asc(UCase(Microsoft.VisualBasic.Left(rColAZ, 1))) - 64
            If Len(rColAZ) > 1 Then
                ' Asc reads only the first character of Mid(...,2), so a third letter is ignored.
                rColNum = rColNum * 26 + Asc(UCase(Mid(rColAZ, 2))) - 64
            End If
        Else
            rColNum = 0
        End If
        Return rColNum
    End Function


    ' Converteix una expressió de caràcters tipus A:AA,B:BA,A:F en dins del Xml,
    ' MsxMl que forma part de l’estructura de http://schemas.openxmlformats.org en
    ' valor numèric, controlant un màxim de 2 dígits en Base Màxima 26.
    '
    ' APLICACIÓ:
    ' Resultat = XmlTagtoNum(xAZ As String) As Integer
    '
    ' xAZ Cadena de caràcters amb lletres del alfabet en majúscules.
    '
    ' SORTIDES:
    ' Nombre en base sencera i menys de 2 dígits.
    Public Function XmlTagtoNum(xAZ As String) As Integer
        Dim rColNum As Integer, rColAZ As String
        rColAZ = Trim(xAZ)
        If rColAZ <> "" Then
            ' Same rule as XlsColAZtoNum, so "AA" is 27.
            rColNum = Asc(UCase(Microsoft.VisualBasic.Left(rColAZ, 1))) - 64
            If Len(rColAZ) > 1 Then
                rColNum = rColNum * 26 + Asc(UCase(Mid(rColAZ, 2))) - 64
            End If
        Else
            rColNum = 0
        End If
        Return rColNum
    End Function

    ' S’utilitza per controlar en el keypress que es marqui un text per a camp que contingui valors numèrics.
    '
    ' APLICACIÓ:
    ' ValorsNumerics(Sender, e, xText As String, xDecimal As Boolean)
    '
    ' xText Cadena que va a ser inclosa per a determinar si la e.KeyChar és un separador
    ' decimal.
    'xDecimal Si podem permetre l’entrada de decimals. Segons el camp això és possible
    ' o no.
    '
    ' SORTIDES:
    ' Activa o desactiva e.handled en el cas que el Keychar sigui o no un text.
    '
    ' MÒDULS:
    ' modValteRen.pbSeparadorDecimal
    Public Sub ValorsNumerics(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs, _
    ByVal xText As String, _
    ByVal xDecimal As Boolean)
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        ElseIf CStr(e.KeyChar) = pbSeparadorDecimal And IsNumeric(xText) Then
            If xText.Contains(pbSeparadorDecimal) Then
                e.Handled = True
            Else
                e.Handled = Not xDecimal
            End If
        Else
            e.Handled = True
        End If
    End Sub
    Public Sub RegistreMySQL(xClau As String)

        MsgBox("1 Registre MySQL")
        Try
            Dim rConn As New MySql.Data.MySqlClient.MySqlConnection
        Catch ex As Exception
            MsgBox("Catch RegistreMySQL modfuncions")
        End Try
        MsgBox("2 Fi Registre MySQL")
    End Sub
    ' Comprova que els components que ha de tenir ValteRen estiguin ben instal·lats i que amb ells
    ' pot fer funcinar el programa. Si no ho estan, ens manifesta aquest estament i ens presta
    ' la finestra per a que segueixin les instruccions.
    '
    ' APLICACIO:
    '     Cada vegada que l’usuari arrenca el programa convé fer aquesta comprovació,
    ' comprovant l’existència de la clau de registre del component,
    ' RegistreComponents(xClau As String) As Boolean
    '
    ' ENTRADES:
    ' xClau Component a comprovar: "MySQL", "Framework" o "Crystal".
    '
    ' SORTIDES:
    ' Cert si l’ha trobada o Fals en el contrari.
    '
    ' MÒDULS:
    ' frmGWnetUpdComprova: Mostra un missatge per a informar de la tasca a realitzar i
    ' per a l’obertura del link de baixada de versió.
    Public Function RegistreComponents(xClau As String) As Boolean
        ' The result stays True unless the lookup raises an exception. Only then is False returned
        ' and the help form shown.
        RegistreComponents = True
        pbTriatBoolean = False
        Try
            Dim tLocation As String = "."
            Dim HKLM As Object = -2147483646
            Dim KeyRoot As String = ""
            Select Case xClau
                Case "MySQL"
                    KeyRoot = "SOFTWARE\Classes\Installer\Products\72F210CFCAD5F1141A102B297D61D88A"
                Case "Framework"
                    KeyRoot = "SOFTWARE\Classes\Installer\Products\7FA53761D8D11863495A5C876AE18C23" '4.8
                Case "Crystal"
                    KeyRoot = "SOFTWARE\Classes\Installer\Products\98445B920604CDA4EB6A327CD2686482"
            End Select
            Dim lKeyName, lRegValue, lPath, lVersion, lRegistre As String
            Dim Location, SubKeyRef(), SubKeys()
            lKeyName = ""
            lRegValue = ""
            lPath = ""
            lVersion = ""
            lRegistre = ""
            Location = Nothing
            SubKeyRef = Nothing
            SubKeys = Nothing
            ' The WMI registry provider of the local machine (".") is queried.
            Location = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & tLocation & "\root\default:StdRegProv")

            SubKeys = Nothing
            Location.EnumKey(HKLM, KeyRoot, SubKeys)
        Catch ex As Exception
            RegistreComponents = False
            With New frmGWnetUpdComprova
                Select Case xClau
                    Case "MySQL"
                        .Label1.Text = Trad("Falta el connector MySql{ES}Falta el conector MySql")

                        .Label2.Text = "Verifica que:"
                        .Label4.Text = Trad("-Tinguis el connector instal·lat, descarrega{ES}- Tengas el conector instalado, descarga")
                        ' mOpcioLink is set to 0, 1 or 2 to match the component: MySQL, Crystal or
                        ' Framework.
                        .mOpcioLink = 0
                    Case "Crystal"
                        .Label1.Text = "Falta el SAP Crystal Reports Runtime"
                        .Label2.Text = "Verifica que:"
                        .Label4.Text = Trad("- Tinguis el runtime Crystal instal·lat, descarrega{ES}- Tengas el runtime Crystal instalado, descarga ")
                        .mOpcioLink = 1
                    Case "Framework"
                        .Label1.Text = "Falta el Framework 4.8"
                        .Label2.Text = "Verifica que:"
                        .Label4.Text = Trad("-Tinguis el Framework 4.8 Instal·lat, descarrega{ES}- Tengas el Framework 4.8 instalado, descarga")
                        .mOpcioLink = 2
                End Select

                .mTraduir = True
                .Label3.Visible = False
                .Label5.Visible = False
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                .Dispose()
            End With
        End Try
    End Function
    ' Denota a efectes de de control de Registre el tipus de versió de programari.
    ' En el Settings trobareu les claus de registre GemWin.
    '
    ' APLICACIO;
    ' LlicenciaGemWin = LlegirLlicencia() As Integer
    '
    ' Retorna el valor d'entrada en el registre si n'hi ha o bé 0
    Public Function LlegirLlicencia() As Integer
        ' The stored text is converted to Integer; with nothing stored the result is 0.
        Return GetSetting(Application.ProductName, "Settings", "GemWin", "0")
    End Function
    ' Denota el tipus de versió GeMWin que s'ha instal·lat o actualitzat. Amb una ClauProducte
    ' en el cas que la posem.
    '
    ' APLICACIÓ:
    ' GenerarLlicenciaValteRen([xClauProducte As Integer = 0]) As Integer
    '
    ' SORTIDES:
    ' Informa de quin tipus de versió tenim tipus GemWin, o 0 si hi ha hagut un error.
    '
    ' MÒDULS:
    ' Interaction.SaveSetting(ProductName,Section,Key,Value):
    ' Guarda o crea una propietat dins Application Settings de l'entrada de Registre
    Public Function GenerarLlicenciaValteRen(Optional xClauProducte As Integer = 0) As Integer
        ' These settings are written before the PrintGW key, so they stay in place even when that
        ' key cannot be written.
        SaveSetting(Application.ProductName, "Settings", "GemWin", "1")
        SaveSetting(Application.ProductName, "Settings", "Llicència", "DEFINITIVA")
        CrearClauRegistre("PrintGW", "GWUnregistered", "0")
        If xClauProducte <> 0 Then
            SaveSetting(Application.ProductName, "Settings", "ClauProducte", CStr(xClauProducte))

            'Ens assigna una clau per als clients PrintGW
            If CrearClauRegistre("PrintGW", "Key", CStr(xClauProducte - 69)) = False Then
                MsgBox(Trad("Error al registrar la llicència 2{ES}Error al registrar la licencia 2"), vbExclamation)
                ' False converts to 0 in this Integer function, the error value the header
                ' describes.
                Return False
            End If
        Else
        End If
        ' Reading GemWin back returns 1 after a successful write.
        Return GetSetting(Application.ProductName, "Settings", "GemWin", "0")
    End Function

    ' Canvia el GemWin pel ValteRen, execut quan es modifica la ClauProducte (Activa/Desactiva)
    ' APLICACIÓ:
    ' EliminarLlicenciaValteRen() As Boolean
    '
    ' SORTIDES:
    ' Cert
    '
    ' MÒDULS:
    ' Interaction.SaveSetting(ProductName,Section,Key,Value):
    ' Guarda o crea una propietat dins Application Settings de l'entrada de Registre
    Public Function EliminarLlicenciaValteRen() As Boolean
        ' Always returns True. The PrintGW key is blanked, not deleted.
        SaveSetting(Application.ProductName, "Settings", "GemWin", "0")
        SaveSetting(Application.ProductName, "Settings", "Llicència", "")
        SaveSetting(Application.ProductName, "Settings", "ClauProducte", "")
        CrearClauRegistre("PrintGW", "Key", "")
        Return True
    End Function

    ' Llegeix del registre l'entitat propietària de la llicència emprada.
    '
    ' LlicenciaGemWin = LlegirRegistreActivacio() As String
    '
    ' SORTIDES:
    ' El codi d'empresa desat o Buit en el cas que no n'hi hagi.
    Public Function LlegirRegistreActivacio() As String
        Return GetSetting(Application.ProductName, "Settings", "CodiEmpresa", "")
    End Function
    ' Per a que es pugui inscriure en el registre de Windows de la màquina que l'empra.
    '
    ' APLICACIÓ:
    ' GuardarRegistreActivacio(xCodiEmpresa As String, xUsuariGemWin As String)
    '
    ' xCodiEmpresa És la forma d'indicar cap a qui va dirigida la llicència.
    ' xUsuariGemWin És la persona de contacte que securitzi ens intercanvi de dades.
    '
    ' MÒDULS:
    ' Interaction.SaveSetting Registra en el registre les dues propietats.
    Public Sub GuardarRegistreActivacio(xCodiEmpresa As String, xUsuariGemWin As String)
        ' CodiEmpresa is read back by LlegirRegistreActivacio.
        SaveSetting(Application.ProductName, "Settings", "CodiEmpresa", xCodiEmpresa)
        SaveSetting(Application.ProductName, "Settings", "UsuariGemWin", xUsuariGemWin)
    End Sub
    ' Si la clau consultada existeix en el registre, ens donarà el seu valor.
    ' Si no hi és, ens retorna 0.
    '
    ' SINTAXI:
    ' Valor_registre = LlegirClauRegistre(xSubcarpeta As String, xClauRegistre As String) As Object
    '
    ' xSubcarpeta Ruta de registre.
    ' xClauRegistre Clau a comprovar dins el registre de Windows.
    '
    ' SORTIDES:
    ' Ens Retorna el valor actual del registre donat, o 0 si aquest no existeix.
    Public Function LlegirClauRegistre(xSubcarpeta As String, xClauRegistre As String) As Object
        Dim rValorReg As Object
        ' Registry.GetValue returns the default 0 only when the subkey exists but the value is
        ' missing. A missing subkey gives Nothing.
        rValorReg = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" &
        xSubcarpeta, xClauRegistre, 0)
        Return rValorReg
    End Function

    ' Ens crea una clau de carpeta nova en el registre de l'usuari (HKEY_CURRENT_USER)
    ' i hi desa el valor de la clau indicada.
    '
    ' SINTAXI:
    '    CrearClauRegistre(xSubcarpeta As String, xClauRegistre As String, xValorClauRegistre As String) As Boolean
    '
    '     xSubcarpeta És el nom de la carpeta del registre.
    ' xClauRegistre És la clau que se li vol afegir.
    ' xValorClauRegistre És la corresponent entrada de valor en la clau concreta.
    '
    ' SORTIDES:
    '    Cert si s’ha creat o Falç si no s’ha pogut crear.
    Public Function CrearClauRegistre(xSubcarpeta As String, xClauRegistre As String, _
    xValorClauRegistre As String) As Boolean
        CrearClauRegistre = True
        Try
            ' CreateSubKey also opens an existing key, so calling this again overwrites the value
            ' instead of failing.
            My.Computer.Registry.CurrentUser.CreateSubKey(xSubcarpeta).Close()
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & xSubcarpeta, _
            xClauRegistre, xValorClauRegistre)
        Catch lError As Exception
            Dim lMethod As MethodBase = MethodBase.GetCurrentMethod
            CrearClauRegistre = False
            MsgBox("ModFuncons  " & lMethod.Name & fCR() & lError.Message, vbExclamation)
        End Try
    End Function

    ' Busca un valor dins d'un array. Permet comparar variables de tipus objecte.
    '
    ' APLICACIÓ:
    ' Resultat = AScan(xArray As Object, xValor As Object, [xAMajúscules As Boolean = FALSE) As Integer
    '
    ' xArray L’array temporal en el que haurem desat o no el valor.
    '  xValor Valor a examinar dins de l’array.El definim com a objecte per a que accepti
    ' qualsevol variable.
    ' xAMajúscules Si no s'indica res, distingeix entre majúscules i minúscules;
    ' si s'indica Cert, ho tractarà com a equivalents.
    '
    ' SORTIDES:
    ' La posició del valor dins de l'array o -1 si no hi és.
    Public Function AScan(xArray As Object, xValor As Object, _
    Optional xAMajúscules As Boolean = False) As Integer
        Dim rApuntador, lApuntador As Integer
        rApuntador = -1
        ' Anything that is not an array returns -1. The comparison is late bound, and the first
        ' match from index 0 wins.
        If IsArray(xArray) Then
            For lApuntador = 0 To UBound(xArray)
                If xAMajúscules Then
                    ' UCase on both sides makes the match case-insensitive, and only when
                    ' xAMajúscules is True.
                    If UCase(xArray(lApuntador)) = UCase(xValor) Then
                        rApuntador = lApuntador
                        Exit For
                    End If
                Else
                    If xArray(lApuntador) = xValor Then
                        rApuntador = lApuntador
                        Exit For
                    End If
                End If
            Next
        End If
        Return rApuntador
    End Function

    ' Comprova que no tingui caràcters no vàlids.
    '
    ' APLICACIÓ:
    ' Resultat = ComprovarNomArxiu(xNom As String)
    '
    ' xNom Nom del fitxer.
    '
    ' SORTIDES:
    ' Retorna Cert si el nom és vàlid o Falç si no ho és.
    Public Function ComprovarNomArxiu(xNom As String) As Boolean
        Dim rbValid As Boolean
        Dim lCarácter As Byte
        Dim lDirectori As String, lNom As String
        Dim lSenseComa As String
        Dim lCarácters As String

        lCarácters = "/*?<>|"""
        ' Backslash and colon are forbidden in the file name but allowed in the folder part, where
        ' they appear as path separators.
        lSenseComa = "\:" & lCarácters

        rbValid = True

        ' Carpeta returns a folder only for a file that already exists. Otherwise lDirectori is ""
        ' and the whole text is checked as the name.
        lDirectori = Carpeta(xNom)
        lNom = Replace(xNom, lDirectori, "")
        ' Removing the folder leaves a leading backslash, which is dropped before the check.
        If Left(lNom, 1) = "\" And Len(lNom) > 1 Then lNom = Mid(lNom, 2)

        For lCarácter = 1 To Len(lSenseComa)
            If InStr(lNom, Mid(lSenseComa, lCarácter, 1)) <> 0 Then
                MsgBox(Replace(Trad(130, "No es pot emprar cap dels caràcters # en un nom de fitxer."), _
                "#", lSenseComa), vbExclamation)
                rbValid = False
                ' Returns False after the first forbidden character, with one message.
                Exit Function
            End If
        Next
        For lCarácter = 1 To Len(lCarácters)
            If InStr(lDirectori, Mid(lCarácters, lCarácter, 1)) <> 0 Then
                MsgBox(Replace(Trad(130, "No es pot emprar cap dels caràcters # en un nom de fitxer."), _
                "#", lCarácters), vbExclamation)
                rbValid = False
                Exit For
            End If
        Next
        Return rbValid
    End Function
    ' Rep com a entrada el nom del fitxer (ruta completa) torna nomès la ruta.
    '
    'APLICACIÓ;
    ' xDirectori=Carpeta(xArxiu As String) As String
    '
    ' xDirectori: Ens torna el nom de la carpeta dins de la qual és, o buit si el fitxer no existeix.
    ' xArxiu: Fitxer de l'arxiu el qual ens porta la carpeta.
    Public Function Carpeta(xArxiu As String) As String
        Dim rDirectori As String
        rDirectori = ""
        ' Returns "" when the file does not exist, even if the folder does.
        If File.Exists(xArxiu) Then
            rDirectori = Path.GetDirectoryName(xArxiu)
        End If
        Return rDirectori
    End Function

    Public Enum XLColor As Integer
        Aqua = 42
        Black = 1
        Blue = 5
        BlueGray = 47
        BrightGreen = 4
        Brown = 53
        Cream = 19
        DarkBlue = 11
        DarkGreen = 51
        DarkPurple = 21
        DarkRed = 9
        DarkTeal = 49
        DarkYellow = 12
        Gold = 44
        Gray25 = 15
        Gray40 = 48
        Gray50 = 16
        Gray80 = 56
        Green = 10
        Indigo = 55
        Lavender = 39
        LightBlue = 41
        LightGreen = 35
        LightLavender = 24
        LightOrange = 45
        LightTurquoise = 20
        LightYellow = 36
        Lime = 43
        NavyBlue = 23
        OliveGreen = 52
        Orange = 46
        PaleBlue = 37
        Pink = 7
        Plum = 18
        PowderBlue = 17
        Red = 3
        Rose = 38
        Salmon = 22
        SeaGreen = 50
        SkyBlue = 33
        Tan = 40
        Teal = 14
        Turquoise = 8
        Violet = 13
        White = 2
        Yellow = 6
    End Enum
    ' Opens a document or a URL with the program the system has for it. Mono's Process.Start of a
    ' document or URL starts none (its shell execute never runs the desktop's opener), so there
    ' xdg-open gets it.
    Public Sub ObrirAmbElSistema(ByVal xCamí As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & xCamí & """") Else Process.Start(xCamí)
    End Sub

End Module
