' Builds bank payment files as text by plain string concatenation: XML fragments in the
' pain.001.001.03 namespace through the clsSepa34Xml_* classes and clsSepa19Xml_PmtInf, and
' fixed-width 600-character records through the clsSEPA3414_* classes. Each XML class holds public
' fields that the caller fills, then returns opening and closing fragments that the caller must
' join in nesting order: Document.BlocInici, then for each group PmtInf.BlocInici, that group's
' CdtTrfTxInf.BlocComplet blocks and PmtInf.BlocFinal, and finally Document.BlocFinal. No fragment
' ends with a line break, and no class counts transactions or sums amounts. Each record class
' writes one line into its CadenaCompleta field when GenerarCadenaCompleta is called. On a
' validation failure or an exception, that field is left empty.
Option Explicit On
''' <summary>
''' Holds the group header values. Its two methods produce the outermost opening text (XML
''' declaration, Document root and GrpHdr) and the matching closing text. NbOfTxs and CtrlSum are
''' written exactly as they were set.
''' </summary>
Public Class clsSepa34Xml_Document
    Public GrpHdr_MsgId As String
    Public GrpHdr_CreDtTm As String
    Public GrpHdr_NbOfTxs As Integer
    Public GrpHdr_CtrlSum As Double
    Public GrpHdr_InitPty_Nm As String
    Public GrpHdr_InitPty_Id_OrgId_Othr_Id As String

    Public Function BlocInici() As String
        Dim Strc As String = ""

        Try
            Dim Respt As String = ""
            ' Replace turns each # into a double quote (Chr(34)), which avoids doubled quotes
            ' inside the literal and gives version="1.0" and encoding="UTF-8".
            Respt = Respt & Replace("<?xml version=#1.0# encoding=#UTF-8#?>", "#", Chr(34)) & vbCrLf
            Respt = Respt & Replace("<Document xmlns:xsi=#http://www.w3.org/2001/XMLSchema-instance# xmlns=#urn:iso:std:iso:20022:tech:xsd:pain.001.001.03#>", "#", Chr(34)) & vbCrLf
            Respt = Respt & "  <CstmrCdtTrfInitn>" & vbCrLf
            Respt = Respt & "    <GrpHdr>" & vbCrLf

            ' MsgId, CreDtTm and the party fields are inserted verbatim, with no escaping. Because
            ' CreDtTm is a String, the caller must supply it already formatted.
            Respt = Respt & "      <MsgId>" & Me.GrpHdr_MsgId & "</MsgId>" & vbCrLf
            Respt = Respt & "      <CreDtTm>" & Me.GrpHdr_CreDtTm & "</CreDtTm>" & vbCrLf
            Respt = Respt & "      <NbOfTxs>" & Me.GrpHdr_NbOfTxs & "</NbOfTxs>" & vbCrLf
            ' Format with "0.00" uses the current culture's decimal separator. Replace then makes
            ' the output the same on every culture: 1234.5 under a comma culture becomes "1234,50"
            ' and then "1234.50". The "0.00" pattern has no thousands separator, so the decimal
            ' comma is the only comma.
            Respt = Respt & "      <CtrlSum>" & Replace(Format(Me.GrpHdr_CtrlSum, "0.00"), ",", ".") & "</CtrlSum>" & vbCrLf
            Respt = Respt & "      <InitgPty>" & vbCrLf
            Respt = Respt & "        <Nm>" & Me.GrpHdr_InitPty_Nm & "</Nm>" & vbCrLf
            Respt = Respt & "        <Id>" & vbCrLf
            Respt = Respt & "          <OrgId>" & vbCrLf
            Respt = Respt & "            <Othr>" & vbCrLf
            Respt = Respt & "              <Id>" & Me.GrpHdr_InitPty_Id_OrgId_Othr_Id & "</Id>" & vbCrLf
            Respt = Respt & "            </Othr>" & vbCrLf
            Respt = Respt & "          </OrgId>" & vbCrLf
            Respt = Respt & "        </Id>" & vbCrLf
            Respt = Respt & "      </InitgPty>" & vbCrLf
            ' The block ends after GrpHdr with no line break and leaves CstmrCdtTrfInitn and
            ' Document open. The PmtInf blocks go next, and BlocFinal closes both elements.
            Respt = Respt & "    </GrpHdr>"
            Strc = Respt

        Catch ex As Exception
            ' On any exception the message is shown and Strc is still "", so the caller receives
            ' an empty string instead of a partial header.
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return Strc
    End Function

    ''' <summary>
    ''' Closes the two elements that BlocInici left open, so it must be the last fragment written.
    ''' </summary>
    Public Function BlocFinal() As String
        Return "  </CstmrCdtTrfInitn>" & modFuncions.fCR(1) & "</Document>"
    End Function

End Class

''' <summary>
''' One payment-information group for the ordering party. BlocInici opens PmtInf and writes
''' everything through DbtrAgt, leaving PmtInf open so that CdtTrfTxInf blocks can follow. BlocFinal
''' closes it.
''' </summary>
Public Class clsSepa34Xml_PmtInf
    Public PmtInfId As String
    Public PmtMtd As String '  "TRF"
    Public BtchBookg As Boolean
    Public NbOfTxs As Integer
    Public CtrlSum As Double
    ''' <summary>
    ''' This field is private and reassigned inside BlocInici, so callers cannot change it, and any
    ''' value it had before a call has no effect.
    ''' </summary>
    Private PmtTpInf_SvcLvl_Cd As String '            =         "SEPA"
    Public PmtTpInf_CtgyPurp_Cd As String
    Public ReqdExctnDt As Date
    '''''' Ordenante de las transferencias
    Public Dbtr_Nm As String
    Public DbtrAcct_Id_IBAN As String
    Public DbtrAgt_FinInstnId_BIC As String

    Public Function BlocInici() As String
        Dim Strc As String = ""

        Try
            Me.PmtTpInf_SvcLvl_Cd = "SEPA"

            Dim Respt As String = ""
            Respt = Respt & "    <PmtInf>" & vbCrLf
            Respt = Respt & "      <PmtInfId>" & Me.PmtInfId & "</PmtInfId>" & vbCrLf
            Respt = Respt & "      <PmtMtd>" & Me.PmtMtd & "</PmtMtd>" & vbCrLf
            ' IIf supplies the lowercase literals "true" and "false". Concatenating the Boolean
            ' directly would give "True" or "False".
            Respt += "      <BtchBookg>" & IIf(Me.BtchBookg, "true", "false") & "</BtchBookg>" & vbCrLf

            Respt = Respt & "      <NbOfTxs>" & Me.NbOfTxs & "</NbOfTxs>" & vbCrLf
            Respt = Respt & "      <CtrlSum>" & Replace(Format(Me.CtrlSum, "0.00"), ",", ".") & "</CtrlSum>" & vbCrLf
            Respt = Respt & "      <PmtTpInf>" & vbCrLf
            Respt = Respt & "        <SvcLvl>" & vbCrLf
            Respt = Respt & "          <Cd>" & Me.PmtTpInf_SvcLvl_Cd & "</Cd>" & vbCrLf
            Respt = Respt & "        </SvcLvl>" & vbCrLf

            ' In VB, comparing Nothing with "" counts as equal, so an unset or empty category
            ' omits the whole CtgyPurp element and PmtTpInf then contains only SvcLvl.
            If Me.PmtTpInf_CtgyPurp_Cd <> "" Then
                Respt = Respt & "        <CtgyPurp>" & vbCrLf
                Respt = Respt & "          <Cd>" & Me.PmtTpInf_CtgyPurp_Cd & "</Cd>" & vbCrLf
                Respt = Respt & "        </CtgyPurp>" & vbCrLf
            End If

            Respt = Respt & "      </PmtTpInf>" & vbCrLf
            ' Only the date part is written, as year-month-day with dashes; any time of day in
            ' ReqdExctnDt is dropped.
            Respt = Respt & "      <ReqdExctnDt>" & Format(Me.ReqdExctnDt, "yyyy-MM-dd") & "</ReqdExctnDt>" & vbCrLf

            '''''ordenante de las transferencias
            Respt = Respt & "      <Dbtr>" & vbCrLf
            ' The debtor name, IBAN and BIC are inserted as given, with no trimming or escaping.
            Respt = Respt & "        <Nm>" & Me.Dbtr_Nm & "</Nm>" & vbCrLf
            Respt = Respt & "      </Dbtr>" & vbCrLf
            Respt = Respt & "      <DbtrAcct>" & vbCrLf
            Respt = Respt & "        <Id>" & vbCrLf
            Respt = Respt & "          <IBAN>" & Me.DbtrAcct_Id_IBAN & "</IBAN>" & vbCrLf
            Respt = Respt & "        </Id>" & vbCrLf
            Respt = Respt & "      </DbtrAcct>" & vbCrLf
            Respt = Respt & "      <DbtrAgt>" & vbCrLf
            Respt = Respt & "        <FinInstnId>" & vbCrLf
            Respt = Respt & "          <BIC>" & Me.DbtrAgt_FinInstnId_BIC & "</BIC>" & vbCrLf
            Respt = Respt & "        </FinInstnId>" & vbCrLf
            ' Ends without a line break and leaves PmtInf open for the transaction blocks and
            ' BlocFinal.
            Respt = Respt & "      </DbtrAgt>"
            Strc = Respt

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return Strc
    End Function
    Public Function BlocFinal() As String
        Return "    </PmtInf>"
    End Function

End Class

''' <summary>
''' One credit transfer to a beneficiary. BlocComplet returns the complete CdtTrfTxInf element,
''' which belongs between a PmtInf BlocInici and its BlocFinal.
''' </summary>
Public Class clsSepa34Xml_CdtTrfTxInf
    Public PmtId_InstrId As String '           15             =Referencia
    Public PmtId_EndToEndId As String '        15             =Referencia + Dades
    Public PmtTpInf_CtgyPurp_Cd As String
    Public Amt_InstdAmt As Double

    'Beneficiario de las transferencias
    Public CdtrAgt_FinInstnId_BIC As String
    Public Cdtr_Nm As String
    Public Cdtr_PstlAdr_Ctry As String
    Public CdtrAcct_Id_IBAN As String
    Public RmtInf_Ustrd As String

    Public Function BlocComplet() As String
        Dim Strc As String = ""
        Try
            Dim Respt As String = ""
            Respt = Respt & "      <CdtTrfTxInf>" & vbCrLf
            Respt = Respt & "        <PmtId>" & vbCrLf
            Respt = Respt & "          <InstrId>" & Me.PmtId_InstrId & "</InstrId>" & vbCrLf
            Respt = Respt & "          <EndToEndId>" & Me.PmtId_EndToEndId & "</EndToEndId>" & vbCrLf
            Respt = Respt & "        </PmtId>" & vbCrLf
            ' This category is separate from the group-level one. If it is Nothing or "", the
            ' whole PmtTpInf wrapper is left out of this transaction.
            If Me.PmtTpInf_CtgyPurp_Cd <> "" Then
                Respt = Respt & "        <PmtTpInf>" & vbCrLf
                Respt = Respt & "          <CtgyPurp>" & vbCrLf
                Respt = Respt & "            <Cd>" & Me.PmtTpInf_CtgyPurp_Cd & "</Cd>" & vbCrLf
                Respt = Respt & "          </CtgyPurp>" & vbCrLf
                Respt = Respt & "        </PmtTpInf>" & vbCrLf
            End If
            Respt = Respt & "        <Amt>" & vbCrLf
            ' The currency is always EUR, and the Replace produces Ccy="EUR">. The amount uses the
            ' same culture-neutral formatting as the header, so 50 is written as "50.00".
            Respt = Respt & "          <InstdAmt " & Replace("Ccy=#EUR#>", "#", Chr(34)) & Replace(Format(Me.Amt_InstdAmt, "0.00"), ",", ".") & "</InstdAmt>" & vbCrLf
            Respt = Respt & "        </Amt>" & vbCrLf

            ' The creditor agent is optional. With no BIC, the CdtrAgt element is omitted entirely
            ' rather than written empty.
            If Me.CdtrAgt_FinInstnId_BIC <> "" Then
                Respt = Respt & "        <CdtrAgt>" & vbCrLf
                Respt = Respt & "          <FinInstnId>" & vbCrLf
                Respt = Respt & "            <BIC>" & Me.CdtrAgt_FinInstnId_BIC & "</BIC>" & vbCrLf
                Respt = Respt & "          </FinInstnId>" & vbCrLf
                Respt = Respt & "        </CdtrAgt>" & vbCrLf
            End If

            Respt = Respt & "        <Cdtr>" & vbCrLf
            ' SecurityElement.Escape replaces &, <, >, " and ' with XML entities, so a name such
            ' as "A & B" becomes "A &amp; B" and cannot break the markup.
            Respt = Respt & "          <Nm>" & System.Security.SecurityElement.Escape(Me.Cdtr_Nm) & "</Nm>" & vbCrLf
            Respt = Respt & "          <PstlAdr>" & vbCrLf
            ' Country is the only postal-address element written for the beneficiary.
            Respt = Respt & "            <Ctry>" & Me.Cdtr_PstlAdr_Ctry & "</Ctry>" & vbCrLf
            Respt = Respt & "          </PstlAdr>" & vbCrLf
            Respt = Respt & "        </Cdtr>" & vbCrLf

            Respt = Respt & "        <CdtrAcct>" & vbCrLf
            Respt = Respt & "          <Id>" & vbCrLf

            Respt = Respt & "            <IBAN>" & Me.CdtrAcct_Id_IBAN & "</IBAN>" & vbCrLf

            Respt = Respt & "          </Id>" & vbCrLf
            Respt = Respt & "        </CdtrAcct>" & vbCrLf
            Respt = Respt & "        <RmtInf>" & vbCrLf
            ' The remittance text is escaped the same way and is not cut to any length.
            Respt = Respt & "          <Ustrd>" & System.Security.SecurityElement.Escape(Me.RmtInf_Ustrd) & "</Ustrd>" & vbCrLf
            Respt = Respt & "        </RmtInf>" & vbCrLf
            ' Returned without a trailing line break, like every other fragment here.
            Respt = Respt & "      </CdtTrfTxInf>"
            Strc = Respt

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        Return Strc
    End Function

End Class


''' <summary>
''' A creditor-side payment-information group. The method, service level, sequence type, charge
''' bearer and scheme name are private fields that BlocInici resets on every call, so only the
''' public fields vary between groups.
''' </summary>
Public Class clsSepa19Xml_PmtInf
    Public PmtInfId As String
    Private PmtMtd As String '                 =         "DD"  
    Public BtchBookg As Boolean
    Public NbOfTxs As Integer
    Public CtrlSum As Double

    Private PmtTpInf_SvcLvl_Cd As String     '=         "SEPA"
    Public PmtTpInf_LcLInstrm_Cd As String
    Private PmtTpInf_SeqTp As String           '=         "RCUR"

    Public ReqdColltnDt As Date
    Public Cdtr_Nm As String
    Public Cdtr_PstlAdr_Ctry As String
    Public Cdtr_PstlAdr_AdrLine As String
    Public CdtrAcct_Id_IBAN As String
    Public CdtrAgt_FinInstnId_BIC As String

    Private ChrgBr As String                                  '=         "SLEV" 
    Public CdtrSchmeId_Id_PrvtId_Othr_Id As String
    Private CdtrSchmeId_Id_PrvtId_Othr_Id_SchmeNm_Prtry As String                           '=         "SEPA" 

    ''' <summary>
    ''' Unlike the other builders, this method has no Try, so an exception reaches the caller
    ''' instead of showing a message box and returning "".
    ''' </summary>
    Public Function BlocInici() As String
        Dim Strc As String = ""
        Me.PmtMtd = "DD"  '  PaymentTypeCode.DirectDebitCore
        Me.PmtTpInf_SvcLvl_Cd = "SEPA"
        Me.PmtTpInf_SeqTp = "RCUR"  'SequenceType.Recurring
        Me.ChrgBr = "SLEV" 'ChargeBearerType.SLEV
        Me.CdtrSchmeId_Id_PrvtId_Othr_Id_SchmeNm_Prtry = "SEPA"

        Dim Respt As String = ""
        Respt += "    <PmtInf>" & vbCrLf
        Respt += "      <PmtInfId>" & Me.PmtInfId & "</PmtInfId>" & vbCrLf
        Respt += "      <PmtMtd>" & Me.PmtMtd & "</PmtMtd>" & vbCrLf

        Respt = Respt & "      <BtchBookg>" & IIf(Me.BtchBookg, "true", "false") & "</BtchBookg>" & vbCrLf

        Respt += "      <NbOfTxs>" & Me.NbOfTxs & "</NbOfTxs>" & vbCrLf
        Respt += "      <CtrlSum>" & Replace(Format(Me.CtrlSum, "0.00"), ",", ".") & "</CtrlSum>" & vbCrLf
        Respt += "      <PmtTpInf>" & vbCrLf
        Respt += "        <SvcLvl>" & vbCrLf
        Respt += "          <Cd>" & Me.PmtTpInf_SvcLvl_Cd & "</Cd>" & vbCrLf
        Respt += "        </SvcLvl>" & vbCrLf

        ' LclInstrm is written unconditionally, so an unset PmtTpInf_LcLInstrm_Cd produces an
        ' empty Cd element instead of omitting it.
        Respt += "        <LclInstrm>" & vbCrLf
        Respt += "          <Cd>" & Me.PmtTpInf_LcLInstrm_Cd & "</Cd>" & vbCrLf
        Respt += "        </LclInstrm>" & vbCrLf

        Respt += "        <SeqTp>" & Me.PmtTpInf_SeqTp & "</SeqTp>" & vbCrLf
        Respt += "      </PmtTpInf>" & vbCrLf
        Respt += "      <ReqdColltnDt>" & Format(Me.ReqdColltnDt, "yyyy-MM-dd") & "</ReqdColltnDt>" & vbCrLf
        Respt += "      <Cdtr>" & vbCrLf
        ' The creditor name is written as given, with no escaping and no length limit.
        Respt += "        <Nm>" & Me.Cdtr_Nm & "</Nm>" & vbCrLf
        Respt += "        <PstlAdr>" & vbCrLf
        Respt += "          <Ctry>" & Me.Cdtr_PstlAdr_Ctry & "</Ctry>" & vbCrLf


        'Opcional.
        If Trim(Me.Cdtr_PstlAdr_AdrLine) <> "" Then
            ' Because of the Trim in the test, a whitespace-only address counts as empty. Left
            ' works on the untrimmed value, though, so leading spaces count toward the 70
            ' characters, and an 85-character line keeps only its first 70.
            Respt += "          <AdrLine>" & Microsoft.VisualBasic.Left(Me.Cdtr_PstlAdr_AdrLine, 70) & "</AdrLine>" & vbCrLf
        End If

        Respt += "        </PstlAdr>" & vbCrLf
        Respt += "      </Cdtr>" & vbCrLf
        Respt += "      <CdtrAcct>" & vbCrLf
        Respt += "        <Id>" & vbCrLf


        Respt += "          <IBAN>" & Me.CdtrAcct_Id_IBAN & "</IBAN>" & vbCrLf

        Respt += "        </Id>" & vbCrLf
        Respt += "      </CdtrAcct>" & vbCrLf
        Respt += "      <CdtrAgt>" & vbCrLf
        Respt += "        <FinInstnId>" & vbCrLf

        Respt += "          <BIC>" & Me.CdtrAgt_FinInstnId_BIC & "</BIC>" & vbCrLf

        Respt += "        </FinInstnId>" & vbCrLf

        Respt += "      </CdtrAgt>" & vbCrLf

        Respt += "      <ChrgBr>" & Me.ChrgBr & "</ChrgBr>" & vbCrLf

        Respt += "      <CdtrSchmeId>" & vbCrLf


        Respt += "        <Id>" & vbCrLf


        Respt += "          <PrvtId>" & vbCrLf

        Respt += "            <Othr>" & vbCrLf

        ' The scheme identifier comes from the caller, while the proprietary scheme name beneath
        ' it is the value fixed in BlocInici.
        Respt += "              <Id>" & Me.CdtrSchmeId_Id_PrvtId_Othr_Id & "</Id>" & vbCrLf

        Respt += "              <SchmeNm>" & vbCrLf

        Respt += "                <Prtry>" & Me.CdtrSchmeId_Id_PrvtId_Othr_Id_SchmeNm_Prtry & "</Prtry>" & vbCrLf

        Respt += "              </SchmeNm>" & vbCrLf

        Respt += "            </Othr>" & vbCrLf
        Respt += "          </PrvtId>" & vbCrLf
        Respt += "        </Id>" & vbCrLf
        ' Returns without a line break and leaves PmtInf open. BlocFinal closes it after the
        ' blocks the caller places inside.
        Respt += "      </CdtrSchmeId>"

        Strc = Respt
        Return Strc
    End Function
    Public Function BlocFinal() As String
        Return "    </PmtInf>"
    End Function

End Class

#Region "SEPA_3414"

''' <summary>
''' Builds the record with code 01 from the ordering party's data. Width: 13 characters of fixed
''' codes, NIF 9, suffix 3, two 8-digit dates, currency 1, account 34, mode 1, name 70, reserved
''' 50+50+40, client 2 and reserved 311, for 600 in total.
''' </summary>
Public Class clsSEPA3414_01
    Public IdentificadorDelOrdenante_NIF As String
    Public IdentificadorDelOrdenante_Sufijo As String
    Public FechaDeCreación As Date
    Public FechaDeEjecución As Date
    Public CuentaDelOrdenante As String
    Public NombreDelOrdenante As String
    Public CadenaCompleta As String

    Public Sub GenerarCadenaCompleta()
        Try
            ' Cleared first so that an early exit or an exception leaves "" rather than a record
            ' from an earlier call.
            Me.CadenaCompleta = ""
            Dim CódigoDeRegistro As String = "01"
            Dim CódigoDeSoporte As String = "ORD"
            Dim CódigoDeEntidad As String = "34145"
            Dim CódigoDePlantilla As String = "001"
            Dim IdentificadorDelOrdenante_NIF As String = Trim(Me.IdentificadorDelOrdenante_NIF)
            ' Only the length is checked, after trimming. Anything other than exactly 9 characters
            ' aborts with a message, and CadenaCompleta stays empty.
            If Len(IdentificadorDelOrdenante_NIF) <> 9 Then
                MsgBox(Trad("El NIF de l'ordenant és incorrecte.{ES}El NIF del ordenante es incorrecto.", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Right("000" & x, 3) both pads and truncates: "7" becomes "007", "1234" becomes
            ' "234", and an unset suffix becomes "000" because & treats Nothing as an empty
            ' string.
            Dim IdentificadorDelOrdenante_Sufijo As String = Right("000" & Me.IdentificadorDelOrdenante_Sufijo, 3)
            Dim FechaDeCreación As String
            If IsDate(Me.FechaDeCreación) Then
                ' The yyyyMMdd pattern gives exactly 8 digits for four-digit years, which keeps
                ' the fields after it in place.
                FechaDeCreación = Format(Me.FechaDeCreación, "yyyyMMdd")
            Else
                MsgBox("La 'Fecha de Creación' és incorrecta.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim FechaDeEjecución As String
            If IsDate(Me.FechaDeEjecución) Then
                FechaDeEjecución = Format(Me.FechaDeEjecución, "yyyyMMdd")
            Else
                MsgBox("La 'Fecha de Ejecución' és incorrecta.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim TipoDeDivisa As String = "A"
            ' Left(x & Space(n), n) pads short values with trailing spaces and cuts long ones, so
            ' each text field keeps its exact width. A 20-character account becomes those 20
            ' characters plus 14 spaces, and an unset value becomes all spaces.
            Dim CuentaDelOrdenante As String = Left(Me.CuentaDelOrdenante & Space(34), 34)
            Dim ModalidadDeAdeudo As String = "1"
            Dim NombreDelOrdenante As String = Left(Me.NombreDelOrdenante & Space(70), 70)
            Dim Reservado1 As String = Space(50)
            Dim Reservado2 As String = Space(50)
            Dim Reservado3 As String = Space(40)
            Dim CódigoDeCliente As String = Space(2)
            Dim Reservado4 As String = Space(311)

            ' The order of concatenation is the record layout. The total is 600 characters only
            ' when the NIF is 9 characters and each date is 8 digits.
            Me.CadenaCompleta = CódigoDeRegistro & CódigoDeSoporte & CódigoDeEntidad & CódigoDePlantilla &
                                IdentificadorDelOrdenante_NIF & IdentificadorDelOrdenante_Sufijo &
                                FechaDeCreación & FechaDeEjecución & TipoDeDivisa & CuentaDelOrdenante & ModalidadDeAdeudo & NombreDelOrdenante &
                                Reservado1 & Reservado2 & Reservado3 & CódigoDeCliente & Reservado4

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

''' <summary>
''' Builds the record with code 02: 10 fixed characters, NIF 9, suffix 3 and 578 spaces, for 600 in
''' total.
''' </summary>
Public Class clsSEPA3414_02
    Public CadenaCompleta As String
    Public IdentificadorDelOrdenante_NIF As String
    Public IdentificadorDelOrdenante_Sufijo As String

    Public Sub GenerarCadenaCompleta()
        Try
            Me.CadenaCompleta = ""
            Dim CódigoDeRegistro As String = "02"
            Dim CódigoDeSoporte As String = "SCT"
            Dim CódigoDeEntidad As String = "34145"
            Dim IdentificadorDelOrdenante_NIF As String = Trim(Me.IdentificadorDelOrdenante_NIF)
            If Len(IdentificadorDelOrdenante_NIF) <> 9 Then
                MsgBox(Trad("El NIF de l'ordenant és incorrecte.{ES}El NIF del ordenante es incorrecto.", "", False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' PadLeft pads but never truncates: "7" becomes "007", but "1234" stays four
            ' characters and makes the record 601 long. An unset suffix throws here, the exception
            ' is caught below, and CadenaCompleta stays "".
            Dim IdentificadorDelOrdenante_Sufijo As String = Me.IdentificadorDelOrdenante_Sufijo.PadLeft(3, "0"c)
            Dim Reservado As String = Space(578)

            Me.CadenaCompleta = CódigoDeRegistro & CódigoDeSoporte & CódigoDeEntidad &
                                IdentificadorDelOrdenante_NIF & IdentificadorDelOrdenante_Sufijo & Reservado

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

''' <summary>
''' Builds one record with code 03 per beneficiary. Layout: 13 code characters, 35 reserved,
''' currency 1, account 34, amount 11, identifier type 1, BIC 11, name 70, reserved 140, client 2,
''' concept 140, reserved 35, type 4 and reserved 4+99, for 600 in total.
''' </summary>
Public Class clsSEPA3414_03
    Public CadenaCompleta As String
    Public CuentaDelBeneficiario As String
    Public Importe As Double
    Public BicEntidadDelBeneficiario As String
    Public NombreDelBeneficiario As String
    Public Concepto As String
    Public TipoDeTransferencia As String

    Public Sub GenerarCadenaCompleta()
        Try
            Me.CadenaCompleta = ""
            Dim CódigoDeRegistro As String = "03"
            Dim CódigoDeSoporte As String = "SCT"
            Dim CódigoDeEntidad As String = "34145"
            Dim CódigoDePlantilla As String = "002"
            Dim Reservado1 As String = Space(35)
            Dim TipoDeDivisa As String = "A"
            Dim CuentaDelBeneficiario As String = Left(Me.CuentaDelBeneficiario & Space(34), 34)
            ' The amount is converted to cents and zero-padded to 11 digits: 1234.56 becomes
            ' 123456 and then "00000123456". Math.Round with no mode rounds exact halves to the
            ' even neighbour. Because PadLeft never truncates, amounts above 999,999,999.99
            ' lengthen the record.
            Dim Importe As String = CStr(Math.Round(Me.Importe * 100, 0)).PadLeft(11, "0"c)
            Dim TipoDeIdentificadorDeEntidad As String = "3"
            Dim BicEntidadDelBeneficiario As String = Left(Me.BicEntidadDelBeneficiario & Space(11), 11)
            Dim NombreDelBeneficiario As String = Left(Me.NombreDelBeneficiario & Space(70), 70)
            Dim Reservado2 As String = Space(50)
            Dim Reservado3 As String = Space(50)
            Dim Reservado4 As String = Space(40)
            Dim CódigoDeCliente As String = Space(2)
            ' The concept is padded or cut to exactly 140 characters, with no other checks.
            Dim Concepto As String = Left(Me.Concepto & Space(140), 140)
            Dim Reservado5 As String = Space(35)
            ' The type is padded or cut to 4 characters, so an empty value gives four spaces.
            Dim TipoDeTransferencia As String = Left(Me.TipoDeTransferencia & Space(4), 4)
            Dim Reservado6 As String = Space(4)
            Dim Reservado7 As String = Space(99)

            Me.CadenaCompleta = CódigoDeRegistro & CódigoDeSoporte & CódigoDeEntidad & CódigoDePlantilla &
                                Reservado1 & TipoDeDivisa & CuentaDelBeneficiario & Importe & TipoDeIdentificadorDeEntidad & BicEntidadDelBeneficiario &
                                NombreDelBeneficiario & Reservado2 & Reservado3 & Reservado4 & CódigoDeCliente & Concepto & Reservado5 &
                                TipoDeTransferencia & Reservado6 & Reservado7

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

''' <summary>
''' Builds the record with code 04: 5 code characters, a 17-digit total in cents, an 8-digit count,
''' a 10-digit count and 560 spaces, for 600 in total. The caller supplies all three values, which
''' are not derived from any 03 records.
''' </summary>
Public Class clsSEPA3414_04
    Public CadenaCompleta As String
    Public TotalDeImportes As Double
    Public NúmeroDeRegistrosIndividualesObligatorios As Integer
    Public NúmeroDeRegistrosSEPA As Integer

    Public Sub GenerarCadenaCompleta()
        Try
            Me.CadenaCompleta = ""
            Dim CódigoDeRegistro As String = "04"
            Dim CódigoDeSoporte As String = "SCT"
            ' Uses the same cents conversion as the 03 record but 17 digits wide: 100.5 becomes
            ' 10050 and then "00000000000010050".
            Dim TotalDeImportes As String = CStr(Math.Round(Me.TotalDeImportes * 100, 0)).PadLeft(17, "0"c)
            ' Counts are zero-padded without truncation: 12 is written as "00000012" in this field
            ' and as "0000000012" in the next.
            Dim NúmeroDeRegistrosIndividualesObligatorios As String = CStr(Me.NúmeroDeRegistrosIndividualesObligatorios).PadLeft(8, "0"c)
            Dim NúmeroDeRegistrosSEPA As String = CStr(Me.NúmeroDeRegistrosSEPA).PadLeft(10, "0"c)
            Dim Reservado As String = Space(560)

            Me.CadenaCompleta = CódigoDeRegistro & CódigoDeSoporte & TotalDeImportes &
                                NúmeroDeRegistrosIndividualesObligatorios & NúmeroDeRegistrosSEPA & Reservado

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

''' <summary>
''' Builds the record with code 99, which has the same 600-character layout as the 04 record but
''' uses ORD as its second code and a total record count as its last number. All values come from
''' the caller.
''' </summary>
Public Class clsSEPA3414_99
    Public CadenaCompleta As String
    Public TotalDeImportes As Double
    Public NúmeroDeRegistrosIndividualesObligatorios As Integer
    Public NúmeroTotalDeRegistros As Integer

    Public Sub GenerarCadenaCompleta()
        Try
            Me.CadenaCompleta = ""
            Dim CódigoDeRegistro As String = "99"
            Dim CódigoDeSoporte As String = "ORD"
            Dim TotalDeImportes As String = CStr(Math.Round(Me.TotalDeImportes * 100, 0)).PadLeft(17, "0"c)
            Dim NúmeroDeRegistrosIndividualesObligatorios As String = CStr(Me.NúmeroDeRegistrosIndividualesObligatorios).PadLeft(8, "0"c)
            Dim NúmeroTotalDeRegistros As String = CStr(Me.NúmeroTotalDeRegistros).PadLeft(10, "0"c)
            Dim Reservado As String = Space(560)

            Me.CadenaCompleta = CódigoDeRegistro & CódigoDeSoporte & TotalDeImportes &
                                NúmeroDeRegistrosIndividualesObligatorios & NúmeroTotalDeRegistros & Reservado

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & "  " & Reflection.MethodBase.GetCurrentMethod.Name & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class

#End Region
