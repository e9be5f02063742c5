' Pulls one named field out of a fixed-width text line being imported, choosing the column layout
' from the record-type code and the format version. A single function does all the work. The
' record type picks the outer branch, the form-level version string wVersió picks the layout
' inside it, and the field name picks the start column and width passed to Mid. A field that a
' layout lacks comes back as an empty string. An unknown combination of type, version and field
' shows an error box and also yields an empty string. wVersió must already hold the file's version
' before any call, since it is read here but never set.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing

Partial Public Class frmImportarTxt
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns the raw substring without trimming, so the padding spaces of the fixed-width field
    ''' are kept and callers must trim or convert it themselves. Positions are 1-based, as Mid
    ''' expects. A line shorter than a field's end gives a shortened or empty result rather than an
    ''' error, so a truncated line is not reported.
    ''' </summary>
    Private Function zExtreuTxt(ByVal xCamp As Object, ByVal xTipus As Object, ByVal xLin As Object) As String
        '*********************************************************************************************
        'Extreu el valor del camp passat segons el tipus de fitxer passat
        '+ rep el camp a extreure (Nom, BI, Compte, etc)
        '   xTipus (V,I ...) segons normatives de l'AEAT a extreure
        '   xLin = Cadena de text de la que s'ha d'extreure el valor pels diferents tipus i versions de format
        '*********************************************************************************************

        Dim xRes = "#"
        Try
            ' Type codes are compared as literal strings, and a single space is itself one of the
            ' accepted codes.
            Select Case xTipus
                Case "F"
                    Select Case wVersió
                        ' In these versions the F record exists only as a set of known names.
                        ' Every field returns empty, so callers get blanks instead of the error
                        ' box.
                        Case "V00.00", "V01.00", "V02.00", "V02.01", "V02.02"
                            Select Case xCamp
                                Case "NIF" : xRes = ""
                                Case "NomFiscal" : xRes = ""
                                Case "Carrer" : xRes = ""
                                Case "Població" : xRes = ""
                                Case "CodiPostal" : xRes = ""
                                Case "País" : xRes = ""
                                Case "ClaveReten" : xRes = ""
                                Case "Observacions" : xRes = ""
                            End Select

                        ' Fields sit one column apart. NIF spans 8-22, NomFiscal 24-63, Carrer
                        ' 65-114, Població 116-165, CodiPostal 167-176, País 178-180, ClaveReten
                        ' 182 and Observacions 184-283.
                        Case "V03.00", "V03.01", "V03.02", "V03.03"
                            Select Case xCamp
                                Case "NIF" : xRes = Mid(xLin, 8, 15)
                                Case "NomFiscal" : xRes = Mid(xLin, 24, 40)
                                Case "Carrer" : xRes = Mid(xLin, 65, 50)
                                Case "Població" : xRes = Mid(xLin, 116, 50)
                                Case "CodiPostal" : xRes = Mid(xLin, 167, 10)
                                Case "País" : xRes = Mid(xLin, 178, 3)
                                Case "ClaveReten" : xRes = Mid(xLin, 182, 1)
                                Case "Observacions" : xRes = Mid(xLin, 184, 100)
                            End Select

                        ' Start columns are the same as in V03.x; only Observacions widens from
                        ' 100 to 200 characters, so it ends at column 383.
                        Case "V04.01", "V14.00", "V17.00"
                            Select Case xCamp
                                Case "NIF" : xRes = Mid(xLin, 8, 15)
                                Case "NomFiscal" : xRes = Mid(xLin, 24, 40)
                                Case "Carrer" : xRes = Mid(xLin, 65, 50)
                                Case "Població" : xRes = Mid(xLin, 116, 50)
                                Case "CodiPostal" : xRes = Mid(xLin, 167, 10)
                                Case "País" : xRes = Mid(xLin, 178, 3)
                                Case "ClaveReten" : xRes = Mid(xLin, 182, 1)
                                Case "Observacions" : xRes = Mid(xLin, 184, 200)
                            End Select
                    End Select
                ' Layouts for the blank type code. V00.00 and V01.00 pack fields back to back with
                ' no gap columns: Número 1-4, TipusLínia 5, Data 6-15, Compte 16-24, CentreCost
                ' 25-33, DH 34.
                Case " "
                    Select Case wVersió
                        Case "V00.00", "V01.00"
                            Select Case xCamp
                                Case "Número" : xRes = Mid(xLin, 1, 4)
                                Case "TipusLínia" : xRes = Mid(xLin, 5, 1)
                                Case "Data" : xRes = Mid(xLin, 6, 10)
                                Case "Compte" : xRes = Mid(xLin, 16, 9)
                                Case "CentreCost" : xRes = Mid(xLin, 25, 9)
                                Case "DH" : xRes = Mid(xLin, 34, 1)
                                Case "Descripció" : xRes = Mid(xLin, 35, 35)
                                Case "Control" : xRes = Mid(xLin, 70, 8)
                                Case "Import" : xRes = Mid(xLin, 78, 12)
                                Case "Divisa" : xRes = Mid(xLin, 90, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 93, 12)
                                Case "TipusCor" : xRes = Mid(xLin, 105, 1)
                                Case "CompteDescri" : xRes = Mid(xLin, 106, 30)
                                Case "Nif" : xRes = Mid(xLin, 136, 10)
                                ' These two fields do not exist in the oldest layout, so they are
                                ' answered with an empty string instead of falling through to the
                                ' error box.
                                Case "CentreDescri" : xRes = ""
                                Case "Nota" : xRes = ""
                            End Select

                        ' From V02.00 each field is followed by one skipped column, so every start
                        ' moves right. For example, Número is 1-4, column 5 is skipped, TipusLínia
                        ' is 6, column 7 is skipped and Data is 8-17.
                        Case "V02.00", "V02.01", "V02.02", "V03.00", "V03.01", "V03.02", "V03.03"
                            Select Case xCamp
                                Case "Número" : xRes = Mid(xLin, 1, 4)
                                Case "TipusLínia" : xRes = Mid(xLin, 6, 1)
                                Case "Data" : xRes = Mid(xLin, 8, 10)
                                Case "Compte" : xRes = Mid(xLin, 19, 9)
                                Case "CentreCost" : xRes = Mid(xLin, 29, 9)
                                Case "DH" : xRes = Mid(xLin, 39, 1)
                                Case "Descripció" : xRes = Mid(xLin, 41, 35)
                                ' Control widens here from 8 to 15 characters (77-91), and Import
                                ' then starts at 93 instead of 78.
                                Case "Control" : xRes = Mid(xLin, 77, 15)
                                Case "Import" : xRes = Mid(xLin, 93, 12)
                                Case "Divisa" : xRes = Mid(xLin, 106, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 110, 12)
                                Case "TipusCor" : xRes = Mid(xLin, 123, 1)
                                Case "CompteDescri" : xRes = Mid(xLin, 125, 30)
                                Case "Nif" : xRes = Mid(xLin, 156, 15)
                                Case "CentreDescri" : xRes = Mid(xLin, 172, 30)
                                ' In a single-line If, every colon-separated statement after Then
                                ' belongs to the Then part. So only V03.03 reads Nota (203-452)
                                ' and converts each literal {CrLf} marker into the value of
                                ' fCR(1); V02.00 to V03.02 return empty.
                                Case "Nota" : If wVersió = "V03.03" Then xRes = Mid(xLin, 203, 250) : xRes = Replace(xRes, "{CrLf}", fCR(1)) Else xRes = ""
                            End Select

                        ' CompteDescri widens from 30 to 40 characters (125-164), which pushes Nif
                        ' from 156 to 166. CentreDescri also widens to 40 (182-221), so Nota ends
                        ' up 20 columns right of its V03.03 position, at 223.
                        Case "V04.01", "V14.00", "V17.00"
                            Select Case xCamp
                                Case "Número" : xRes = Mid(xLin, 1, 4)
                                Case "TipusLínia" : xRes = Mid(xLin, 6, 1)
                                Case "Data" : xRes = Mid(xLin, 8, 10)
                                Case "Compte" : xRes = Mid(xLin, 19, 9)
                                Case "CentreCost" : xRes = Mid(xLin, 29, 9)
                                Case "DH" : xRes = Mid(xLin, 39, 1)
                                Case "Descripció" : xRes = Mid(xLin, 41, 35)
                                Case "Control" : xRes = Mid(xLin, 77, 15)
                                Case "Import" : xRes = Mid(xLin, 93, 12)
                                Case "Divisa" : xRes = Mid(xLin, 106, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 110, 12)
                                Case "TipusCor" : xRes = Mid(xLin, 123, 1)
                                Case "CompteDescri" : xRes = Mid(xLin, 125, 40)
                                Case "Nif" : xRes = Mid(xLin, 166, 15)
                                Case "CentreDescri" : xRes = Mid(xLin, 182, 40)
                                ' Unlike the previous group, Nota is read and its {CrLf} markers
                                ' converted for every version listed here, not just one.
                                Case "Nota" : xRes = Mid(xLin, 223, 250) : xRes = Replace(xRes, "{CrLf}", fCR(1))
                            End Select
                    End Select
                ' V and W lines are read with exactly the same layouts; nothing here distinguishes
                ' the two codes.
                Case "V", "W"
                    Select Case wVersió
                        ' Contiguous layout: Data 6-15, Venciment 16-25, Compte 26-34, Banc 35-38,
                        ' Import 39-50, Divisa 51-53, ImportDivisa 54-65, Control 66-73.
                        Case "V00.00"
                            Select Case xCamp
                                Case "Data" : xRes = Mid(xLin, 6, 10)
                                Case "Venciment" : xRes = Mid(xLin, 16, 10)
                                Case "Compte" : xRes = Mid(xLin, 26, 9)
                                Case "Banc" : xRes = Mid(xLin, 35, 4)
                                Case "Import" : xRes = Mid(xLin, 39, 12)
                                Case "Divisa" : xRes = Mid(xLin, 51, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 54, 12)
                                Case "Control" : xRes = Mid(xLin, 66, 8)
                                Case "Observació" : xRes = Mid(xLin, 74, 19)
                                Case "Situació" : xRes = Mid(xLin, 93, 2)
                                Case "DataSituació" : xRes = Mid(xLin, 95, 10)
                            End Select
                        ' Identical to V00.00 up to Control. Observació widens from 19 to 25
                        ' characters (74-98), so Situació moves from 93 to 99 and DataSituació
                        ' from 95 to 101.
                        Case "V01.00"
                            Select Case xCamp
                                Case "Data" : xRes = Mid(xLin, 6, 10)
                                Case "Venciment" : xRes = Mid(xLin, 16, 10)
                                Case "Compte" : xRes = Mid(xLin, 26, 9)
                                Case "Banc" : xRes = Mid(xLin, 35, 4)
                                Case "Import" : xRes = Mid(xLin, 39, 12)
                                Case "Divisa" : xRes = Mid(xLin, 51, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 54, 12)
                                Case "Control" : xRes = Mid(xLin, 66, 8)
                                Case "Observació" : xRes = Mid(xLin, 74, 25)
                                Case "Situació" : xRes = Mid(xLin, 99, 2)
                                Case "DataSituació" : xRes = Mid(xLin, 101, 10)
                            End Select

                        ' One layout serves every later version, with a skipped column after each
                        ' field: Data 8-17, Venciment 19-28, Compte 30-38, Banc 40-43, Import
                        ' 45-56, Control 75-89, DataSituació 120-129.
                        Case "V02.00", "V02.01", "V02.02", "V03.00", "V03.01", "V03.02", "V03.03", "V04.01", "V14.00", "V17.00"
                            Select Case xCamp
                                Case "Data" : xRes = Mid(xLin, 8, 10)
                                Case "Venciment" : xRes = Mid(xLin, 19, 10)
                                Case "Compte" : xRes = Mid(xLin, 30, 9)
                                Case "Banc" : xRes = Mid(xLin, 40, 4)
                                Case "Import" : xRes = Mid(xLin, 45, 12)
                                Case "Divisa" : xRes = Mid(xLin, 58, 3)
                                Case "ImportDivisa" : xRes = Mid(xLin, 62, 12)
                                Case "Control" : xRes = Mid(xLin, 75, 15)
                                Case "Observació" : xRes = Mid(xLin, 91, 25)
                                Case "Situació" : xRes = Mid(xLin, 117, 2)
                                Case "DataSituació" : xRes = Mid(xLin, 120, 10)
                            End Select
                    End Select

                ' V00.00 knows these field names but takes none of them from the line, so all of
                ' them come back empty.
                Case "I"
                    Select Case wVersió
                        Case "V00.00"
                            Select Case xCamp
                                Case "NomCli" : xRes = ""
                                Case "NifCli" : xRes = ""
                                Case "Base" : xRes = ""
                                Case "Província" : xRes = ""
                                Case "Clave" : xRes = ""
                            End Select
                        Case "V01.00"
                            Select Case xCamp
                                ' Contiguous layout: NomCli 6-35, NifCli 36-44, Base 45-56,
                                ' Província 57-58, Clave 59.
                                Case "NomCli" : xRes = Mid(xLin, 6, 30)
                                Case "NifCli" : xRes = Mid(xLin, 36, 9)
                                Case "Base" : xRes = Mid(xLin, 45, 12)
                                Case "Província" : xRes = Mid(xLin, 57, 2)
                                Case "Clave" : xRes = Mid(xLin, 59, 1)
                            End Select

                        ' Same widths as V01.00, but with one skipped column after each field, so
                        ' NomCli starts at 8 and Clave sits at 65 instead of 59.
                        Case "V02.00", "V02.01", "V02.02", "V03.00", "V03.01", "V03.02", "V03.03", "V04.01", "V14.00", "V17.00"
                            Select Case xCamp
                                Case "NomCli" : xRes = Mid(xLin, 8, 30)
                                Case "NifCli" : xRes = Mid(xLin, 39, 9)
                                Case "Base" : xRes = Mid(xLin, 49, 12)
                                Case "Província" : xRes = Mid(xLin, 62, 2)
                                Case "Clave" : xRes = Mid(xLin, 65, 1)
                            End Select

                    End Select

                ' The C record has no branch for V00.00, V01.00 or V02.00. Asking for any C field
                ' under those versions leaves '#' and shows the error box.
                Case "C"
                    Select Case wVersió
                        ' The later currency, manager and direct-debit field names appear here
                        ' only so they return empty instead of raising the error box.
                        Case "V02.01", "V02.02", "V03.00"
                            Select Case xCamp
                                Case "SerieFact" : xRes = Mid(xLin, 8, 10)
                                Case "NúmeroFact" : xRes = Mid(xLin, 19, 15)
                                Case "DataFact" : xRes = Mid(xLin, 35, 10)
                                Case "CompteClient" : xRes = Mid(xLin, 46, 9)
                                Case "Grup" : xRes = Mid(xLin, 56, 9)
                                Case "Agent" : xRes = Mid(xLin, 66, 9)
                                Case "ImportFact" : xRes = Mid(xLin, 76, 12)
                                Case "Venciment" : xRes = Mid(xLin, 89, 10)
                                Case "ImportVenc" : xRes = Mid(xLin, 100, 12)
                                Case "FormaPaga" : xRes = Mid(xLin, 113, 2)
                                Case "Situació" : xRes = Mid(xLin, 116, 1)
                                Case "DataSituació" : xRes = Mid(xLin, 118, 10)
                                Case "CCBanc" : xRes = Mid(xLin, 129, 20)
                                Case "Observació" : xRes = Mid(xLin, 150, 60)
                                ' Data is an alias that reads the same columns as DataFact
                                ' (35-44), so code asking generically for Data gets the invoice
                                ' date.
                                Case "Data" : xRes = Mid(xLin, 35, 10)
                                Case "CarImportDivisa" : xRes = ""
                                Case "FacDivisa" : xRes = ""
                                Case "FacImportTotalDivisa" : xRes = ""
                                Case "Gerent" : xRes = ""
                                Case "IbanPrefix" : xRes = ""
                                Case "Bic" : xRes = ""
                                Case "MandatReferència" : xRes = ""
                                Case "MandatDataSignatura" : xRes = ""
                                Case "ConcepteDescriptiuRebut" : xRes = ""
                            End Select
                        ' FacDivisa (89-91) and FacImportTotalDivisa (93-104) are inserted after
                        ' ImportFact, moving Venciment 17 columns right, from 89 to 106.
                        ' CarImportDivisa (130-141) is then inserted too, so FormaPaga lands at
                        ' 143 instead of 113, 30 columns right of V03.00.
                        Case "V03.01"
                            Select Case xCamp
                                Case "SerieFact" : xRes = Mid(xLin, 8, 10)
                                Case "NúmeroFact" : xRes = Mid(xLin, 19, 15)
                                Case "DataFact" : xRes = Mid(xLin, 35, 10)
                                Case "CompteClient" : xRes = Mid(xLin, 46, 9)
                                Case "Grup" : xRes = Mid(xLin, 56, 9)
                                Case "Agent" : xRes = Mid(xLin, 66, 9)
                                Case "ImportFact" : xRes = Mid(xLin, 76, 12)
                                Case "FacDivisa" : xRes = Mid(xLin, 89, 3)
                                Case "FacImportTotalDivisa" : xRes = Mid(xLin, 93, 12)
                                Case "Venciment" : xRes = Mid(xLin, 106, 10)
                                Case "ImportVenc" : xRes = Mid(xLin, 117, 12)
                                Case "CarImportDivisa" : xRes = Mid(xLin, 130, 12)
                                Case "FormaPaga" : xRes = Mid(xLin, 143, 2)
                                Case "Situació" : xRes = Mid(xLin, 146, 1)
                                Case "DataSituació" : xRes = Mid(xLin, 148, 10)
                                Case "CCBanc" : xRes = Mid(xLin, 159, 20)
                                Case "Observació" : xRes = Mid(xLin, 180, 60)
                                Case "Data" : xRes = Mid(xLin, 35, 10)
                                Case "Gerent" : xRes = ""
                                Case "IbanPrefix" : xRes = ""
                                Case "Bic" : xRes = ""
                                Case "MandatReferència" : xRes = ""
                                Case "MandatDataSignatura" : xRes = ""
                                Case "ConcepteDescriptiuRebut" : xRes = ""
                            End Select
                        ' Gerent is inserted at 180-188, which pushes Observació from 180 to 190.
                        ' All earlier fields keep their V03.01 columns.
                        Case "V03.02", "V03.03", "V04.01"
                            Select Case xCamp
                                Case "SerieFact" : xRes = Mid(xLin, 8, 10)
                                Case "NúmeroFact" : xRes = Mid(xLin, 19, 15)
                                Case "DataFact" : xRes = Mid(xLin, 35, 10)
                                Case "CompteClient" : xRes = Mid(xLin, 46, 9)
                                Case "Grup" : xRes = Mid(xLin, 56, 9)
                                Case "Agent" : xRes = Mid(xLin, 66, 9)
                                Case "ImportFact" : xRes = Mid(xLin, 76, 12)
                                Case "FacDivisa" : xRes = Mid(xLin, 89, 3)
                                Case "FacImportTotalDivisa" : xRes = Mid(xLin, 93, 12)
                                Case "Venciment" : xRes = Mid(xLin, 106, 10)
                                Case "ImportVenc" : xRes = Mid(xLin, 117, 12)
                                Case "CarImportDivisa" : xRes = Mid(xLin, 130, 12)
                                Case "FormaPaga" : xRes = Mid(xLin, 143, 2)
                                Case "Situació" : xRes = Mid(xLin, 146, 1)
                                Case "DataSituació" : xRes = Mid(xLin, 148, 10)
                                Case "CCBanc" : xRes = Mid(xLin, 159, 20)
                                Case "Gerent" : xRes = Mid(xLin, 180, 9)
                                Case "Observació" : xRes = Mid(xLin, 190, 60)

                                Case "Data" : xRes = Mid(xLin, 35, 10)
                                Case "IbanPrefix" : xRes = ""
                                Case "Bic" : xRes = ""
                                Case "MandatReferència" : xRes = ""
                                Case "MandatDataSignatura" : xRes = ""
                                Case "ConcepteDescriptiuRebut" : xRes = ""
                            End Select
                        ' Columns match V03.02 through Observació (190-249). The direct-debit
                        ' fields follow: IbanPrefix 251-254, Bic 256-266, MandatReferència
                        ' 268-302, MandatDataSignatura 304-313 and ConcepteDescriptiuRebut
                        ' 315-454.
                        Case "V14.00", "V17.00"
                            Select Case xCamp
                                Case "SerieFact" : xRes = Mid(xLin, 8, 10)
                                Case "NúmeroFact" : xRes = Mid(xLin, 19, 15)
                                Case "DataFact" : xRes = Mid(xLin, 35, 10)
                                Case "CompteClient" : xRes = Mid(xLin, 46, 9)
                                Case "Grup" : xRes = Mid(xLin, 56, 9)
                                Case "Agent" : xRes = Mid(xLin, 66, 9)
                                Case "ImportFact" : xRes = Mid(xLin, 76, 12)
                                Case "FacDivisa" : xRes = Mid(xLin, 89, 3)
                                Case "FacImportTotalDivisa" : xRes = Mid(xLin, 93, 12)
                                Case "Venciment" : xRes = Mid(xLin, 106, 10)
                                Case "ImportVenc" : xRes = Mid(xLin, 117, 12)
                                Case "CarImportDivisa" : xRes = Mid(xLin, 130, 12)
                                Case "FormaPaga" : xRes = Mid(xLin, 143, 2)
                                Case "Situació" : xRes = Mid(xLin, 146, 1)
                                Case "DataSituació" : xRes = Mid(xLin, 148, 10)
                                Case "CCBanc" : xRes = Mid(xLin, 159, 20)
                                Case "Gerent" : xRes = Mid(xLin, 180, 9)
                                Case "Observació" : xRes = Mid(xLin, 190, 60)
                                Case "Data" : xRes = Mid(xLin, 35, 10)

                                Case "IbanPrefix" : xRes = Mid(xLin, 251, 4)
                                Case "Bic" : xRes = Mid(xLin, 256, 11)
                                Case "MandatReferència" : xRes = Mid(xLin, 268, 35)
                                Case "MandatDataSignatura" : xRes = Mid(xLin, 304, 10)
                                Case "ConcepteDescriptiuRebut" : xRes = Mid(xLin, 315, 140)
                            End Select
                    End Select

                ' K carries a single field. Any other field name, and the versions not listed
                ' (including V14.00 and V17.00), fall through to the error box.
                Case "K"
                    Select Case wVersió
                        Case "V02.02", "V03.00", "V03.01", "V03.02", "V03.03", "V04.01"
                            Select Case xCamp
                                Case "Concepte" : xRes = Mid(xLin, 8, 40)
                            End Select
                    End Select

                ' Each layout is shared by R and S; a few fields below are read for only one of
                ' the two codes and return empty for the other.
                Case "R", "S" 'Factures
                    Select Case wVersió
                        ' This is the only layout where Data and Quota are taken from the line;
                        ' Percent has no columns and returns empty.
                        Case "V00.00"
                            Select Case xCamp
                                Case "Data" : xRes = Mid(xLin, 6, 10)
                                Case "NomCli" : xRes = Mid(xLin, 16, 30)
                                Case "NifCli" : xRes = Mid(xLin, 46, 10)
                                Case "Base" : xRes = Mid(xLin, 56, 12)
                                Case "Quota" : xRes = Mid(xLin, 68, 12)
                                Case "Percent" : xRes = ""
                                Case "Tipus" : xRes = Mid(xLin, 80, 1)
                                Case "Control" : xRes = Mid(xLin, 81, 8)
                                Case "IdentFact" : xRes = "" 'Factures emeses
                                Case "SerieFact" : xRes = "" 'Factures emeses
                                Case "ClaveOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "DataOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "RecEquiv" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "BensInver" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "TiquetsN" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsA" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsZ" : xRes = "" 'Factures emeses amb tiquets
                                Case "SIIDescripcióFra" : xRes = ""
                            End Select

                        ' With Data gone, NomCli moves to column 6. Quota is dropped, and Percent
                        ' (58-61) is placed before Tipus (62) and Control (63-70).
                        Case "V01.00"
                            Select Case xCamp
                                Case "Data" : xRes = "" ' se ha de buscar en funció del tipus
                                Case "NomCli" : xRes = Mid(xLin, 6, 30)
                                Case "NifCli" : xRes = Mid(xLin, 36, 10)
                                Case "Base" : xRes = Mid(xLin, 46, 12)
                                Case "Quota" : xRes = ""
                                Case "Percent" : xRes = Mid(xLin, 58, 4)
                                Case "Tipus" : xRes = Mid(xLin, 62, 1)
                                Case "Control" : xRes = Mid(xLin, 63, 8)
                                Case "IdentFact" : xRes = "" 'Factures emeses
                                Case "SerieFact" : xRes = "" 'Factures emeses
                                Case "ClaveOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "DataOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "RecEquiv" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "BensInver" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "TiquetsN" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsA" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsZ" : xRes = "" 'Factures emeses amb tiquets
                                Case "SIIDescripcióFra" : xRes = ""
                            End Select

                        ' NifCli widens from 10 to 15 characters, Tipus from 1 to 4 and Control
                        ' from 8 to 15, with a skipped column after each field.
                        Case "V02.00", "V02.01", "V02.02"
                            Select Case xCamp
                                Case "Data" : xRes = ""
                                Case "NomCli" : xRes = Mid(xLin, 8, 30)
                                Case "NifCli" : xRes = Mid(xLin, 39, 15)
                                Case "Base" : xRes = Mid(xLin, 55, 12)
                                Case "Quota" : xRes = ""
                                Case "Percent" : xRes = Mid(xLin, 68, 4)
                                Case "Tipus" : xRes = Mid(xLin, 73, 4)
                                Case "Control" : xRes = Mid(xLin, 78, 15)
                                Case "IdentFact" : xRes = "" 'Factures emeses
                                ' IIf evaluates both arguments, so Mid also runs on S lines, but
                                ' its result is not chosen and SerieFact is empty for S.
                                Case "SerieFact" : xRes = IIf(xTipus = "R", Mid(xLin, 94, 10), "") 'Factures emeses
                                Case "ClaveOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "DataOper" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "RecEquiv" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "BensInver" : xRes = "" 'Factures emeses de Bens d’Inversió
                                Case "TiquetsN" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsA" : xRes = "" 'Factures emeses amb tiquets
                                Case "TiquetsZ" : xRes = "" 'Factures emeses amb tiquets
                                Case "SIIDescripcióFra" : xRes = ""
                            End Select


                        ' NomCli widens to 40 characters (8-47), shifting NifCli to 49 and Base to
                        ' 65. Control is no longer read and returns empty. After Tipus (83-86)
                        ' come IdentFact 88-105, SerieFact 107-116 for R, ClaveOper 118 and
                        ' DataOper 120-129.
                        Case "V03.00", "V03.01", "V03.02", "V03.03", "V04.01", "V14.00"
                            Select Case xCamp
                                Case "Data" : xRes = ""
                                Case "NomCli" : xRes = Mid(xLin, 8, 40)
                                Case "NifCli" : xRes = Mid(xLin, 49, 15)
                                Case "Base" : xRes = Mid(xLin, 65, 12)
                                Case "Quota" : xRes = ""
                                Case "Percent" : xRes = Mid(xLin, 78, 4)
                                Case "Tipus" : xRes = Mid(xLin, 83, 4)
                                Case "Control" : xRes = ""
                                Case "IdentFact" : xRes = Mid(xLin, 88, 18) 'Factures emeses
                                Case "SerieFact" : xRes = IIf(xTipus = "R", Mid(xLin, 107, 10), "") 'Factures emeses
                                Case "ClaveOper" : xRes = Mid(xLin, 118, 1) 'Factures emeses de Bens d’Inversió
                                Case "DataOper" : xRes = Mid(xLin, 120, 10) 'Factures emeses de Bens d’Inversió
                                ' Column 131 has two meanings: it is RecEquiv on an R line and
                                ' BensInver on an S line. For the other code, each of these names
                                ' returns empty.
                                Case "RecEquiv" : xRes = IIf(xTipus = "R", Mid(xLin, 131, 1), "") 'Factures emeses de Bens d’Inversió
                                Case "BensInver" : xRes = IIf(xTipus = "S", Mid(xLin, 131, 1), "") 'Factures emeses de Bens d’Inversió
                                ' Ticket fields follow with one skipped column between them:
                                ' TiquetsN 133-140, TiquetsA 142-181, TiquetsZ 183-222.
                                Case "TiquetsN" : xRes = Mid(xLin, 133, 8) 'Factures emeses amb tiquets
                                Case "TiquetsA" : xRes = Mid(xLin, 142, 40) 'Factures emeses amb tiquets
                                Case "TiquetsZ" : xRes = Mid(xLin, 183, 40) 'Factures emeses amb tiquets
                                Case "SIIDescripcióFra" : xRes = ""
                            End Select
                        ' Identical to the V03.00-V14.00 layout, except that SIIDescripcióFra is
                        ' read from columns 224-423 instead of returning empty.
                        Case "V17.00"
                            Select Case xCamp
                                Case "Data" : xRes = ""
                                Case "NomCli" : xRes = Mid(xLin, 8, 40)
                                Case "NifCli" : xRes = Mid(xLin, 49, 15)
                                Case "Base" : xRes = Mid(xLin, 65, 12)
                                Case "Quota" : xRes = ""
                                Case "Percent" : xRes = Mid(xLin, 78, 4)
                                Case "Tipus" : xRes = Mid(xLin, 83, 4)
                                Case "Control" : xRes = ""
                                Case "IdentFact" : xRes = Mid(xLin, 88, 18) 'Factures emeses
                                Case "SerieFact" : xRes = IIf(xTipus = "R", Mid(xLin, 107, 10), "") 'Factures emeses
                                Case "ClaveOper" : xRes = Mid(xLin, 118, 1) 'Factures emeses de Bens d’Inversió
                                Case "DataOper" : xRes = Mid(xLin, 120, 10) 'Factures emeses de Bens d’Inversió
                                Case "RecEquiv" : xRes = IIf(xTipus = "R", Mid(xLin, 131, 1), "") 'Factures emeses de Bens d’Inversió
                                Case "BensInver" : xRes = IIf(xTipus = "S", Mid(xLin, 131, 1), "") 'Factures emeses de Bens d’Inversió
                                Case "TiquetsN" : xRes = Mid(xLin, 133, 8) 'Factures emeses amb tiquets
                                Case "TiquetsA" : xRes = Mid(xLin, 142, 40) 'Factures emeses amb tiquets
                                Case "TiquetsZ" : xRes = Mid(xLin, 183, 40) 'Factures emeses amb tiquets
                                Case "SIIDescripcióFra" : xRes = Mid(xLin, 224, 200)
                            End Select

                    End Select
            End Select

            ' Only reached with '#' when no Case matched at any level. The box names the field and
            ' the type but not the version. Then the empty string is returned so the caller can
            ' keep going.
            If xRes = "#" Then
                MsgBox("ERROR 'zExtreuTxt'  [" & xCamp & "]  [" & xTipus & "]", MsgBoxStyle.Critical)
                xRes = ""
            End If

        Catch ex As Exception
            ' An exception skips the sentinel check above. The function then returns whatever xRes
            ' held at that moment, which is still '#' if the failure came before any field was
            ' assigned.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)

        End Try
        ' Callers receive the extracted text, an empty string, or '#' after an exception, and need
        ' to tell these apart themselves.
        Return xRes
    End Function


End Class
