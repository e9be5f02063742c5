''' <summary>
''' Produces, as plain strings, the pieces of a SEPA direct debit initiation message in the ISO
''' 20022 pain.008.001.02 schema. clsSepa19Xml_Document gives the opening text, from the XML
''' declaration through the group header, and the closing text; clsSepa19Xml_DrctDbtTxInf gives one
''' transaction element per instance. Text placed between BlocInici and BlocFinal ends up inside
''' CstmrDrctDbtInitn, since the first leaves that element open and the second closes it. Field
''' values are written exactly as set, with no XML escaping or checking, so the caller must supply
''' valid content.
''' </summary>
Public Class clsSepa19Xml_Document

    Public GrpHdr_MsgId As String                 ' Identificador únic del missatge, musp ser únic en 12 mesos
    Public GrpHdr_CreDtTm As String               ' Data hora de generació dels ficher
    Public GrpHdr_NbOfTxs As Integer              ' NÚMERO DE BLOCS DE DrctDbtTxInf
    Public GrpHdr_CtrlSum As Double               ' SUMA DELS IMPORTS DE CADA LÍNIA DrctDbtTx/InstdAmt
    Public GrpHdr_InitPty_Nm As String            ' Nom del creador del missatge, no ha de ser el creditor
    Public GrpHdr_InitPty_Id_OrgId_Othr_Id As String
    Public GrpHdr_InitPty_Id_OrgId_Othr_SchmeNm_Cd As String

    Public Function BlocInici() As String

        Dim xRetorn As String = ""
        Dim x As String = ""
        ' Each # is replaced by Chr(34) to put double quotes around the attribute values.
        x = x & Replace("<?xml version=#1.0# encoding=#UTF-8#?>", "#", Chr(34)) & fCR(1)
        x = x & Replace("<Document xmlns:xsi=#http://www.w3.org/2001/XMLSchema-instance# xmlns=#urn:iso:std:iso:20022:tech:xsd:pain.008.001.02#>", "#", Chr(34)) & fCR(1)
        x = x & "  <CstmrDrctDbtInitn>" & fCR(1)

        x = x & "    <GrpHdr>" & fCR(1)
        x = x & "      <MsgId>" & Me.GrpHdr_MsgId & "</MsgId>" & fCR(1)
        x = x & "      <CreDtTm>" & Me.GrpHdr_CreDtTm & "</CreDtTm>" & fCR(1)
        ' NbOfTxs and CtrlSum are written as set; nothing here counts transaction blocks or adds
        ' up amounts, so the caller must fill them in to match.
        x = x & "      <NbOfTxs>" & Me.GrpHdr_NbOfTxs & "</NbOfTxs>" & fCR(1)
        ' Format uses the current culture's decimal separator, so a comma is swapped for a dot:
        ' 1234.5 under a comma culture gives "1234,50" and then "1234.50".
        x = x & "      <CtrlSum>" & Replace(Format(Me.GrpHdr_CtrlSum, "0.00"), ",", ".") & "</CtrlSum>" & fCR(1)

        x = x & "      <InitgPty>" & fCR(1)
        x = x & "        <Nm>" & Me.GrpHdr_InitPty_Nm & "</Nm>" & fCR(1)
        x = x & "        <Id>" & fCR(1)
        x = x & "          <OrgId>" & fCR(1)
        x = x & "            <Othr>" & fCR(1)
        x = x & "              <Id>" & Me.GrpHdr_InitPty_Id_OrgId_Othr_Id & "</Id>" & fCR(1)
        x = x & "              <SchmeNm>" & fCR(1)
        x = x & "                <Cd>" & Me.GrpHdr_InitPty_Id_OrgId_Othr_SchmeNm_Cd & "</Cd>" & fCR(1)
        x = x & "              </SchmeNm>" & fCR(1)
        x = x & "            </Othr>" & fCR(1)
        x = x & "          </OrgId>" & fCR(1)
        x = x & "        </Id>" & fCR(1)
        x = x & "      </InitgPty>" & fCR(1)
        ' No fCR(1) follows the last tag here or in BlocComplet, so the caller adds the break
        ' between pieces.
        x = x & "    </GrpHdr>"

        xRetorn = x
        Return xRetorn
    End Function

    Public Function BlocFinal() As String
        ' Closes CstmrDrctDbtInitn and the Document root opened in BlocInici.
        Return "  </CstmrDrctDbtInitn>" & modFuncions.fCR(1) & "</Document>"
    End Function

End Class

Public Class clsSepa19Xml_DrctDbtTxInf

    Public PmtId_InstrId As String
    Public PmtId_EndToEndId As String

    Public DrctDbtTx_MndtRltdInf_MndtId As String
    Public DrctDbtTx_MndtRltdInf_DtOfSgntr As Date

    Public DbtrAgt_FinInstnId_BIC As String

    Public Dbtr_Nm As String
    Public Dbtr_PstlAdr_Ctry As String
    Public DbtrAcct_Id_IBAN As String
    Public RmtInf_Ustrd As String
    Public InstdAmt As Double

    ''' <summary>
    ''' Builds one DrctDbtTxInf element, indented six spaces, from this instance's fields.
    ''' </summary>
    Public Function BlocComplet() As String

        Dim x As String
        Dim xRetorn As String = ""
        x = ""
        x = x & "      <DrctDbtTxInf>" & fCR(1)
        x = x & "        <PmtId>" & fCR(1)
        x = x & "          <InstrId>" & Me.PmtId_InstrId & "</InstrId>" & fCR(1)
        x = x & "          <EndToEndId>" & Me.PmtId_EndToEndId & "</EndToEndId>" & fCR(1)
        x = x & "        </PmtId>" & fCR(1)
        ' The currency is always EUR; the amount gets two decimals and a dot separator, as CtrlSum
        ' does.
        x = x & "        <InstdAmt " & Replace("Ccy=#EUR#>", "#", Chr(34)) & Replace(Format(Me.InstdAmt, "0.00"), ",", ".") & "</InstdAmt>" & fCR(1)
        x = x & "        <DrctDbtTx>" & fCR(1)
        x = x & "          <MndtRltdInf>" & fCR(1)
        x = x & "            <MndtId>" & Me.DrctDbtTx_MndtRltdInf_MndtId & "</MndtId>" & fCR(1)
        ' Only the date part of the signature date is written, in yyyy-MM-dd form.
        x = x & "            <DtOfSgntr>" & Format(Me.DrctDbtTx_MndtRltdInf_DtOfSgntr, "yyyy-MM-dd") & "</DtOfSgntr>" & fCR(1)
        x = x & "          </MndtRltdInf>" & fCR(1)
        x = x & "        </DrctDbtTx>" & fCR(1)
        x = x & "        <DbtrAgt>" & fCR(1)
        x = x & "          <FinInstnId>" & fCR(1)
        ' A blank or all-space BIC leaves the BIC element out, so FinInstnId is written empty.
        If (Trim(Me.DbtrAgt_FinInstnId_BIC) <> "") Then
            x = x & "            <BIC>" & Me.DbtrAgt_FinInstnId_BIC & "</BIC>" & fCR(1)
        End If
        x = x & "          </FinInstnId>" & fCR(1)
        x = x & "        </DbtrAgt>" & fCR(1)
        x = x & "        <Dbtr>" & fCR(1)
        x = x & "          <Nm>" & Me.Dbtr_Nm & "</Nm>" & fCR(1)
        x = x & "          <PstlAdr>" & fCR(1)
        x = x & "            <Ctry>" & Me.Dbtr_PstlAdr_Ctry & "</Ctry>" & fCR(1)
        x = x & "          </PstlAdr>" & fCR(1)
        x = x & "        </Dbtr>" & fCR(1)
        x = x & "        <DbtrAcct>" & fCR(1)
        x = x & "          <Id>" & fCR(1)
        x = x & "            <IBAN>" & Me.DbtrAcct_Id_IBAN & "</IBAN>" & fCR(1)
        x = x & "          </Id>" & fCR(1)
        x = x & "        </DbtrAcct>" & fCR(1)
        x = x & "        <RmtInf>" & fCR(1)
        x = x & "          <Ustrd>" & Me.RmtInf_Ustrd & "</Ustrd>" & fCR(1)
        x = x & "        </RmtInf>" & fCR(1)
        x = x & "      </DrctDbtTxInf>"
        xRetorn = x

        Return xRetorn
    End Function

End Class
