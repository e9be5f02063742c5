' Checks every invoice row loaded in DGV1 against the current accounting (LaActual) before the
' entries can be generated. Each check appends a bracketed code to the row's ERROR cell, flags the
' Errors slot for that column index and raises NumErrors; suspected duplicates only set
' mFacturaDuplicada. Accounts and NIFs not found are gathered into parallel arrays and offered for
' creation once the loop ends. Any counted error hides btnGenerarAssentaments and stops. Creating
' new accounts reruns the whole check recursively, so the NIF offer happens in that second pass.
Imports Microsoft.VisualBasic.FileIO
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient

Partial Public Class frmImportarXmlFactures
    Inherits Form

    ''' <summary>
    ''' Row codes are "(n)", where n is a DGV1 column index or a literal such as 17, 21, 25 or 30,
    ''' plus "(-1)" for an account to be created and "(As. x)" for a similar entry already booked.
    ''' The brackets keep InStr searches exact: "(1)" can never match inside "(17)".
    ''' </summary>
    Private Sub zComprovacionsPrèvies()

        Dim I As Integer
        Dim J As Integer
        Dim K As String
        Dim CompteClientProveedor As String
        Dim Nif As String
        Dim NomClientPRoveedor As String
        Dim Dat As Date
        Dim DatAss As Date
        Dim DatVen As Date
        Dim Iban As String
        Dim Total As Double
        Dim Sumas As Double
        Dim ImportVencimientoInicial As Double
        Dim ImportBase1 As Double
        Dim ImportBase2 As Double
        Dim ImportBase3 As Double
        Dim ImportBase4 As Double
        Dim ImportBase5 As Double
        Dim ImportBase6 As Double
        Dim ImportBase7 As Double
        Dim ImportQuota1 As Double
        Dim ImportQuota2 As Double
        Dim ImportQuota3 As Double
        Dim ImportQuota4 As Double
        Dim ImportQuota5 As Double
        Dim ImportQuota6 As Double
        Dim ImportQuota7 As Double
        Dim ImportQuotaRec1 As Double
        Dim ImportQuotaRec2 As Double
        Dim ImportQuotaRec3 As Double
        Dim ImportQuotaRec4 As Double
        Dim ImportQuotaRec5 As Double
        Dim ImportQuotaRec6 As Double
        Dim ImportQuotaRec7 As Double
        Dim ImportDescompteQuantitat As Double
        Dim ImportSuplerts As Double
        Dim FacturaSimilar As String
        Dim Columnes As String

        Try

            ToolStripProcésEnCurs.BackColor = Color.Azure
            ToolStripBarraProgrés.BackColor = Color.Azure

            ' The bar is mBPlong middle dots at first; each row turns a leading share of them into
            ' solid blocks.
            ToolStripBarraProgrés.Text = StrDup(mBPlong, "·")
            ToolStripBarraProgrés.Visible = True

            I = 0
            CompteClientProveedor = ""
            Nif = ""
            NomClientPRoveedor = ""
            ' These three objects are reused for every row; each Carregar call reloads the same
            ' instance rather than creating a new one.
            Dim MyComAct As New clsGwCompte
            Dim MyCencost As New clsGwCentreCost
            Dim MyClient As New clsGwDadesFiscals
            Dim Base() As Double
            ' Only Base(0) is assigned in the loop, from VenComImport0. Base(1) to Base(3) keep
            ' their default 0, so in the duplicate loop only slot 0 can trigger a lookup.
            ReDim Base(3)
            ' Indexed by DGV1 column position or by the literal codes 17, 21, 25 and 30. Any
            ' column index used to flag an error must stay within 0 to 38.
            Dim Errors(0 To 38) As Boolean
            For Each EsError As Boolean In Errors
                EsError = False
            Next
            Me.Cursor = Cursors.WaitCursor
            Dim NumErrors As Integer = 0
            Dim Comptes2 As Integer = 0
            Dim CompteClientProveedor2 As String = ""
            Dim HiHaCompteNou As Boolean = False
            ' Parallel arrays: slot i of the code, NIF and name arrays describe the same new
            ' account. They start with one empty slot, and Comptes2 counts the slots actually
            ' filled.
            Dim CompteClientProveedorNou(0) As String : CompteClientProveedorNou(0) = ""
            Dim CompteClientProveedorNifNou(0) As String : CompteClientProveedorNifNou(0) = ""
            Dim CompteClientProveedorNomNou(0) As String : CompteClientProveedorNomNou(0) = ""
            Dim Nifs2 As Integer = 0
            Dim Nif2 As String = ""
            Dim HiHaNifNou As Boolean = False
            ' Parallel arrays for unknown NIFs: slot i of each holds the NIF, name and address
            ' columns copied from the same row. Nifs2 is their filled count.
            Dim NifNou(0) As String : NifNou(0) = ""
            Dim NomNou(0) As String : NomNou(0) = ""
            Dim AdreçaFiscNoma(0) As String : AdreçaFiscNoma(0) = ""
            Dim AdreçaPoblaciNoma(0) As String : AdreçaPoblaciNoma(0) = ""
            Dim AdreçaCodiPostNoma(0) As String : AdreçaCodiPostNoma(0) = ""
            Dim AdreçaPaisNoma(0) As String : AdreçaPaisNoma(0) = ""
            ' Reset to 0 on every pass, including the recursive one. Any row that matches an
            ' existing entry sets it to -1.
            mFacturaDuplicada = 0

            For Each MyRow As DataGridViewRow In DGV1.Rows
                I += 1
                ' Integer share of the bar for rows done so far. With mBPlong 20 and 10 rows, row
                ' 5 gives J = 10: ten blocks, then dots, with the string cut back to 20
                ' characters.
                J = Int(mBPlong * I / DGV1.Rows.Count)
                ToolStripBarraProgrés.Text = Strings.Left(StrDup(J, "█") & StrDup(mBPlong, "·"), mBPlong)
                ToolStripProcésEnCurs.Text = MyRow.Cells("NúmFra").Value & "   " & MyRow.Cells("DataFra").Value & "   " & MyRow.Cells("DataAss").Value & "   " & MyRow.Cells("CliProNom").Value & "   " & MyRow.Cells("TotalFra").Value
                StatusStrip1.Refresh()

                Dat = MyRow.Cells("DataFra").Value
                DatAss = MyRow.Cells("DataAss").Value
                DatVen = MyRow.Cells("DataVencim").Value
                ' Appending "" turns an empty (Nothing) cell into "" so Trim and the later
                ' comparisons get a string.
                Iban = Trim(MyRow.Cells("IBAN").Value & "")

                CompteClientProveedor = Trim(MyRow.Cells("CliProCompte").Value & "")
                ' Loads the client/supplier account into MyComAct. The account checks below read
                ' ComÉsOperatiu, ComCodi and ComQuantsGermansHiHa from this load.
                MyComAct.Carregar(LaActual, CompteClientProveedor, Nothing)

                Nif = Trim(MyRow.Cells("CliProNif").Value & "")
                NomClientPRoveedor = Trim(MyRow.Cells("CliProNom").Value & "")

                Total = MyRow.Cells("TotalFra").Value

                ' Sumas starts as the sales/purchase amount. It is used as-is in the first total
                ' check and overwritten in the VAT check.
                Sumas = CDbl(MyRow.Cells("VenComImport0").Value)

                Base(0) = MyRow.Cells("VenComImport0").Value

                ImportBase1 = MyRow.Cells("Base1").Value
                ImportBase2 = MyRow.Cells("Base2").Value
                ImportBase3 = MyRow.Cells("Base3").Value
                ImportBase4 = MyRow.Cells("Base4").Value
                ImportBase5 = MyRow.Cells("Base5").Value
                ImportBase6 = MyRow.Cells("Base6").Value
                ImportBase7 = MyRow.Cells("Base7").Value

                ImportQuota1 = MyRow.Cells("IvaQuota1").Value
                ImportQuota2 = MyRow.Cells("IvaQuota2").Value
                ImportQuota3 = MyRow.Cells("IvaQuota3").Value
                ImportQuota4 = MyRow.Cells("IvaQuota4").Value
                ImportQuota5 = MyRow.Cells("IvaQuota5").Value
                ImportQuota6 = MyRow.Cells("IvaQuota6").Value
                ImportQuota7 = MyRow.Cells("IvaQuota7").Value

                ImportQuotaRec1 = MyRow.Cells("RecEqQuota1").Value
                ImportQuotaRec2 = MyRow.Cells("RecEqQuota2").Value
                ImportQuotaRec3 = MyRow.Cells("RecEqQuota3").Value
                ImportQuotaRec4 = MyRow.Cells("RecEqQuota4").Value
                ImportQuotaRec5 = MyRow.Cells("RecEqQuota5").Value
                ImportQuotaRec6 = MyRow.Cells("RecEqQuota6").Value
                ImportQuotaRec7 = MyRow.Cells("RecEqQuota7").Value

                ImportDescompteQuantitat = MyRow.Cells("DescompteQuantitat").Value
                ' Supplement amounts count only when chkSuplerts is ticked. Otherwise they are 0
                ' in both total checks and in the choice of duplicate lookup.
                If chkSuplerts.Checked Then ImportSuplerts = MyRow.Cells("SuplertsImport0").Value Else ImportSuplerts = 0

                ' Cleared first, so each pass rebuilds a row's codes from scratch and a rerun
                ' after creating accounts drops stale codes.
                MyRow.Cells("ERROR").Value = ""

                ' The posting date must fall within LaActual's DataInici to DataFi, inclusive at
                ' both ends.
                If DatAss < LaActual.DataInici Or DatAss > LaActual.DataFi Then
                    MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("DataAss").Index & ")"
                    Errors(DGV1.Columns("DataAss").Index) = True
                    NumErrors += 1
                End If
                ' Checks run only when the loaded account is not operational. An account that
                ' loads with a non-empty ComCodi but is not operational adds nothing here.
                If Not MyComAct.ComÉsOperatiu Then
                    If CompteClientProveedor = "" Then
                        MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("CliProCompte").Index & ")"
                        Errors(DGV1.Columns("CliProCompte").Index) = True
                        NumErrors += 1
                    Else
                        ' An empty ComCodi after Carregar means no account with that code was
                        ' loaded.
                        If MyComAct.ComCodi = "" Then
                            ' If ComQuantsGermansHiHa is above zero and the row has a name, the
                            ' code is queued for creation and marked "(-1)", which is not counted
                            ' as an error. Otherwise it is an error on the CliProCompte column.
                            If MyComAct.ComQuantsGermansHiHa > 0 And NomClientPRoveedor <> "" Then 'Si es tracta d'un no
                                MyRow.Cells("ERROR").Value += "(-1)"
                                HiHaCompteNou = True
                                'Comprovem que no l'hem afegit ja
                                If Comptes2 > 0 Then
                                    ' Skips codes already queued, so several invoices for the same
                                    ' new account add it only once.
                                    For Each CompteClientProveedor2 In CompteClientProveedorNou
                                        If CompteClientProveedor2 = CompteClientProveedor Then
                                            HiHaCompteNou = False
                                            Exit For
                                        End If
                                    Next
                                End If

                                ' The first entry reuses the initial slot 0. Each later one grows
                                ' all three arrays by one slot with ReDim Preserve so they stay
                                ' aligned.
                                If HiHaCompteNou Then
                                    Comptes2 += 1
                                    If Comptes2 > 1 Then
                                        ReDim Preserve CompteClientProveedorNou(Comptes2 - 1)
                                        ReDim Preserve CompteClientProveedorNomNou(Comptes2 - 1)
                                        ReDim Preserve CompteClientProveedorNifNou(Comptes2 - 1)
                                    End If
                                    CompteClientProveedorNou(Comptes2 - 1) = CompteClientProveedor
                                    CompteClientProveedorNomNou(Comptes2 - 1) = NomClientPRoveedor
                                    CompteClientProveedorNifNou(Comptes2 - 1) = Nif
                                End If
                            Else
                                MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("CliProCompte").Index & ")"
                                Errors(DGV1.Columns("CliProCompte").Index) = True
                                NumErrors += 1
                            End If
                        End If
                    End If
                End If

                ' NIFs are checked only when both NIF and name are present. Rows missing either
                ' are never offered for creation.
                If Nif <> "" And NomClientPRoveedor <> "" Then
                    MyClient.Carregar(LaActual, Nif, Nothing)
                    ' DadFisNif left empty after Carregar means no fiscal data record was found
                    ' for this NIF.
                    If MyClient.DadFisNif = "" Then
                        HiHaNifNou = True
                        'Comprovem que no l'hem afegit ja
                        If Nifs2 > 0 Then
                            For Each Nif2 In NifNou
                                If Nif2 = Nif Then
                                    HiHaNifNou = False
                                    Exit For
                                End If
                            Next
                        End If

                        ' Same growth pattern as the account arrays. Six arrays are resized
                        ' together so index Nifs2 - 1 refers to one NIF in all of them.
                        If HiHaNifNou Then
                            Nifs2 += 1
                            If Nifs2 > 1 Then
                                ReDim Preserve NifNou(Nifs2 - 1)
                                ReDim Preserve NomNou(Nifs2 - 1)
                                ReDim Preserve AdreçaFiscNoma(Nifs2 - 1)
                                ReDim Preserve AdreçaPoblaciNoma(Nifs2 - 1)
                                ReDim Preserve AdreçaCodiPostNoma(Nifs2 - 1)
                                ReDim Preserve AdreçaPaisNoma(Nifs2 - 1)
                            End If
                            NifNou(Nifs2 - 1) = Nif
                            NomNou(Nifs2 - 1) = NomClientPRoveedor
                            AdreçaFiscNoma(Nifs2 - 1) = MyRow.Cells("Carrer").Value & ""
                            AdreçaPoblaciNoma(Nifs2 - 1) = MyRow.Cells("Població").Value & ""
                            AdreçaCodiPostNoma(Nifs2 - 1) = MyRow.Cells("CodiPostal").Value & ""
                            AdreçaPaisNoma(Nifs2 - 1) = MyRow.Cells("País").Value & ""
                        End If
                    End If
                End If

                ' Rounded to 2 decimals, amount plus supplements plus all seven VAT and surcharge
                ' quotas minus the quantity discount must equal TotalFra exactly. Example: 100 + 0
                ' + 21 + 5.20 - 0 = 126.20, which must match a TotalFra of 126.20.
                If Math.Round(Sumas + ImportSuplerts + (ImportQuota1 + ImportQuota2 + ImportQuota3 + ImportQuota4 + ImportQuota5 + ImportQuota6 + ImportQuota7 + ImportQuotaRec1 + ImportQuotaRec2 + ImportQuotaRec3 + ImportQuotaRec4 + ImportQuotaRec5 + ImportQuotaRec6 + ImportQuotaRec7 - ImportDescompteQuantitat), 2) <> Total Then
                    MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("TotalFra").Index & ")"
                    Errors(DGV1.Columns("TotalFra").Index) = True
                    NumErrors += 1
                End If

                ' This second total check runs only when LaActual uses VAT and at least one of the
                ' first three VAT account cells is filled.
                If LaActual.OpcióIva Then 'procedim si estem utilitzant IVA
                    If MyRow.Cells("IvaCompte1").Value _
                    & MyRow.Cells("IvaCompte2").Value _
                    & MyRow.Cells("IvaCompte3").Value _
                    & "" <> "" Then 'procedim si contabilitzem IVA
                        Sumas = 0
                        If MyRow.Cells("IvaCompte1").Value <> "" Then Sumas += ImportBase1 + ImportQuota1
                        If MyRow.Cells("IvaCompte2").Value <> "" Then Sumas += ImportBase2 + ImportQuota2
                        If MyRow.Cells("IvaCompte3").Value <> "" Then Sumas += ImportBase3 + ImportQuota3
                        If MyRow.Cells("IvaCompte4").Value <> "" Then Sumas += ImportBase4 + ImportQuota4
                        If MyRow.Cells("IvaCompte5").Value <> "" Then Sumas += ImportBase5 + ImportQuota5
                        If MyRow.Cells("IvaCompte6").Value <> "" Then Sumas += ImportBase6 + ImportQuota6
                        If MyRow.Cells("IvaCompte7").Value <> "" Then Sumas += ImportBase7 + ImportQuota7

                        ' Despite its name, this holds the surcharge quotas of the lines that have
                        ' a VAT account.
                        ImportVencimientoInicial = 0
                        If MyRow.Cells("IvaCompte1").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec1
                        If MyRow.Cells("IvaCompte2").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec2
                        If MyRow.Cells("IvaCompte3").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec3
                        If MyRow.Cells("IvaCompte4").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec4
                        If MyRow.Cells("IvaCompte5").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec5
                        If MyRow.Cells("IvaCompte6").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec6
                        If MyRow.Cells("IvaCompte7").Value <> "" Then ImportVencimientoInicial += ImportQuotaRec7

                        ' Math.Round with no digits rounds to a whole number, so gaps under one
                        ' half pass. Example: total 121.30, base 100, quota 21 gives 0.30, which
                        ' rounds to 0 and raises no error.
                        If Math.Round(Total - ImportSuplerts - Sumas - ImportVencimientoInicial) <> 0 Then
                            MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("TotalFra").Index & ")"
                            Errors(DGV1.Columns("TotalFra").Index) = True
                            NumErrors += 1
                        End If
                    End If
                End If

                ' When supplements are active, a supplement account that is filled but not
                ' operational is an error on SuplertsCompte0. An empty supplement account is not
                ' checked.
                If chkSuplerts.Checked Then
                    CompteClientProveedor = MyRow.Cells("SuplertsCompte0").Value
                    If CompteClientProveedor <> "" Then
                        MyComAct.Carregar(LaActual, CompteClientProveedor, Nothing)
                        If Not MyComAct.ComÉsOperatiu Then 'Si es tracta d'un no
                            MyRow.Cells("ERROR").Value += "(" & DGV1.Columns("SuplertsCompte0").Index & ")"
                            Errors(DGV1.Columns("SuplertsCompte0").Index) = True
                            NumErrors += 1
                        End If
                    End If
                End If

                If LaActual.OpcióIva Then 'procedem si estem utilitzant IVA
                    CompteClientProveedor = MyRow.Cells("IvaCompte1").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase1 <> 0 Or ImportQuota1 <> 0 Then
                            MyRow.Cells("ERROR").Value += "(17)"
                            Errors(17) = True
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte2").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase2 <> 0 Or ImportQuota2 <> 0 Then
                            MyRow.Cells("ERROR").Value += "(21)"
                            Errors(21) = True
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte3").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase3 <> 0 Or ImportQuota3 <> 0 Then
                            MyRow.Cells("ERROR").Value += "(25)"
                            Errors(25) = True
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte4").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase4 <> 0 Or ImportQuota4 <> 0 Then
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte5").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase5 <> 0 Or ImportQuota5 <> 0 Then
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte6").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase6 <> 0 Or ImportQuota6 <> 0 Then
                            NumErrors += 1
                        End If
                    Else
                    End If
                    CompteClientProveedor = MyRow.Cells("IvaCompte7").Value
                    If CompteClientProveedor = "" Then
                        If ImportBase7 <> 0 Or ImportQuota7 <> 0 Then
                            NumErrors += 1
                        End If
                    Else
                    End If
                End If
                ' IBANs are checked only when LaActual.OpcióCarCli is set, and an empty IBAN is
                ' accepted. Every failure below uses code 30.
                If LaActual.OpcióCarCli Then
                    If Iban <> "" Then
                        ' Only 24-character IBANs pass. The text after the first four characters
                        ' must satisfy BancBo, and the first four characters must equal what
                        ' dcIBAN returns for the first two characters and that remainder.
                        If Len(Iban) = 24 Then
                            If BancBo(Mid(Iban, 5)) Then
                                'el tros del banc i sucursal és correcte segons el digits DIGITS.IBAN
                                If Strings.Left(Iban, 4) = dcIBAN(Strings.Left(Iban, 2), Mid(Iban, 5)) Then
                                Else
                                    MyRow.Cells("ERROR").Value += "(30)"
                                    Errors(30) = True
                                    NumErrors += 1
                                End If
                            Else
                                MyRow.Cells("ERROR").Value += "(30)"
                                Errors(30) = True
                                NumErrors += 1
                            End If
                        Else
                            MyRow.Cells("ERROR").Value += "(30)"
                            Errors(30) = True
                            NumErrors += 1
                        End If
                    End If
                End If

                'Duplicats
                FacturaSimilar = ""
                ' A supplement invoice is matched on the supplement account and amount. Any other
                ' invoice is matched on VenComCompte0 and Base(0). "E" is passed when optEmeses is
                ' checked, otherwise "R".
                If ImportSuplerts <> 0 Then
                    FacturaSimilar = zComprovarDuplicitatFactures(IIf(optEmeses.Checked, "E", "R"), Trim(MyRow.Cells("NúmFra").Value & ""), Trim(MyRow.Cells("Sèrie").Value & ""), MyRow.Cells("SuplertsCompte0").Value, ImportSuplerts)
                    If FacturaSimilar <> "" Then
                        mFacturaDuplicada = -1
                        MyRow.Cells("ERROR").Value += "(As. " & FacturaSimilar & ")"
                    End If
                Else
                    ' CompteClientProveedor is set only when N is 0. Slots 1 and 2 stay at 0 and
                    ' are skipped by the check below.
                    For N As Integer = 0 To 2
                        If N = 0 Then
                            CompteClientProveedor = MyRow.Cells("VenComCompte0").Value
                        End If

                        ' A zero amount is never looked up, so a row with no sales/purchase amount
                        ' is never reported as a duplicate.
                        If Base(N) <> 0 Then
                            FacturaSimilar = zComprovarDuplicitatFactures(IIf(optEmeses.Checked, "E", "R"), Trim(MyRow.Cells("NúmFra").Value & ""), Trim(MyRow.Cells("Sèrie").Value & ""), CompteClientProveedor, Base(N))
                            If FacturaSimilar <> "" Then
                                mFacturaDuplicada = -1
                                MyRow.Cells("ERROR").Value += "(As. " & FacturaSimilar & ")"
                            End If
                        End If
                    Next
                End If

            Next

            DGV1.Refresh()

            Me.Cursor = Cursors.Default

            K = ""
            ' Duplicates only warn: they do not count in NumErrors, so they alone do not cancel
            ' the process.
            If mFacturaDuplicada <> 0 Then
                K = Trad("Hi ha/n assentament/s similars entrats, possible duplicat.{ES}Hay asientos similares entrados, posible duplicidad", "", False) & fCR(1)
                K += Trad("Revisar!!!!!!!", "", False)
                MsgBox(K)
            End If

            K = ""
            If NumErrors > 0 Then
                ' Moves the current cell to the first row carrying one of the listed error codes,
                ' so the user lands on a faulty invoice. Rows marked only "(-1)" or "(As. ...)"
                ' are passed over.
                For Each MyFila As Object In DGV1.Rows
                    If InStr(MyFila.Cells("ERROR").Value, "(" & DGV1.Columns("DataAss").Index & ")") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(" & DGV1.Columns("CliProCompte").Index & ")") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(" & DGV1.Columns("TotalFra").Index & ")") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(" & DGV1.Columns("VenComCompte0").Index & ")") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(9)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(12)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(15)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(17)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(21)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(25)") > 0 _
                    Or InStr(MyFila.Cells("ERROR").Value, "(30)") > 0 Then
                        DGV1.CurrentCell = MyFila.Cells("NúmFra")
                        Exit For
                    End If
                Next

                ' Lists the header text of every flagged column once, however many rows hit it.
                ' For the literal codes this is the header of the column at that position.
                Columnes = ""
                For I = 0 To Errors.Count - 1
                    If Errors(I) Then Columnes += "   " & DGV1.Columns(I).HeaderText & fCR(1)
                Next
                K = Trad("Hi ha " & NumErrors & " errors greus en la informació a importar.{ES}Hay " & NumErrors & " errores graves en la información", "", False) & fCR(1)
                K += Trad("Conceptes: {ES}Conceptos: ", "", False) & fCR(1) & Columnes & fCR(1)
                K += Trad("Corregiu el document excel original.{ES}Corrija el documento excel original.", "", False) & fCR(1)
                K += Trad(3.002, "Procés cancelat.", False)
                MsgBox(K)
                ' Hiding the button blocks entry generation until the check is run again and
                ' passes.
                btnGenerarAssentaments.Visible = False
                Exit Sub
            Else
                ' New accounts are handled only when no errors were counted. Their "(-1)" marks
                ' are not errors, so this branch can be reached.
                If Comptes2 > 0 Then
                    K = Trad("Hi ha " & Comptes2 & " comptes nous.{ES}Hay " & Comptes2 & " cuentas nuevas", "", False) & fCR(1)
                    ' Shows at most 20 accounts in full. Each further one adds a single dot, so
                    ' the message stays bounded.
                    For I = 0 To Comptes2 - 1
                        If I < 20 Then
                            K += "   " & CompteClientProveedorNou(I) & "  " & CompteClientProveedorNifNou(I) & "  " & CompteClientProveedorNomNou(I) & fCR(1)
                        Else
                            K += "."
                        End If
                    Next
                    K += fCR(1) & Trad("Voleu donar-los d'alta al pla de comptes ?{ES}Desea darlos de alta en el plan de cuentas ?", "", False)
                    ' Only Yes creates the accounts. No hides the button and cancels.
                    If MsgBox(K, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        'Codi de Nou Compte
                        Dim Retornat As Boolean = False
                        For I = 0 To Comptes2 - 1
                            J = Int(mBPlong * (I + 1) / Comptes2)
                            ToolStripBarraProgrés.Text = Strings.Left(StrDup(J, "█") & StrDup(mBPlong, "·"), mBPlong)
                            ToolStripProcésEnCurs.Text = CompteClientProveedorNou(I) & "   " & CompteClientProveedorNifNou(I) & "   " & CompteClientProveedorNomNou(I) & "   "
                            StatusStrip1.Refresh()

                            ' Buidar clears the object left over from row loading before the new
                            ' code, name and NIF are set and Crear is called.
                            MyComAct.Buidar()
                            MyComAct.ClsComptabilitat = LaActual
                            MyComAct.ComCodi = CompteClientProveedorNou(I)
                            MyComAct.ComDescripció = CompteClientProveedorNomNou(I)
                            MyComAct.ComNif = CompteClientProveedorNifNou(I)
                            ' The first Crear that returns False stops creation, leaving any
                            ' accounts already created in place, and cancels the process.
                            If Not MyComAct.Crear(Nothing) Then
                                Retornat = True
                                Exit For
                            End If
                        Next
                        ToolStripBarraProgrés.Text = ""
                        ToolStripProcésEnCurs.Text = ""
                        StatusStrip1.Refresh()

                        If Retornat Then
                            btnGenerarAssentaments.Visible = False
                            MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        ' Runs the whole check again so rows that were marked "(-1)" now find
                        ' their accounts. That pass also shows the button and offers new NIFs, and
                        ' this call then exits at once.
                        zComprovacionsPrèvies()
                    Else
                        btnGenerarAssentaments.Visible = False
                        MsgBox(Trad(3.002, "Procés cancelat.", False), MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' Keeps this outer pass from showing the button or repeating the NIF offer
                    ' that the recursive pass already handled.
                    Exit Sub
                End If
                ' Shown before the NIF question, so answering No to it still lets the entries be
                ' generated.
                btnGenerarAssentaments.Visible = True
                ' Same 20-entry display rule as for accounts. The list line shows NIF, name,
                ' postal code and town.
                If Nifs2 > 0 Then
                    K = Trad("Hi ha " & Nifs2 & " Nif nous.{ES}Hay " & Nifs2 & " NIF nuevos", "", False) & fCR(1)
                    For I = 0 To Nifs2 - 1
                        If I < 20 Then
                            K += "   " & NifNou(I) & "  " & NomNou(I) & "  " & AdreçaCodiPostNoma(I) & AdreçaPoblaciNoma(I) & fCR(1)
                        Else
                            K += "."
                        End If
                    Next
                    K += fCR(1) & Trad("Voleu donar-los d'alta a la taula de Dades Fiscals ?{ES}Desea darlos de alta en la tabla de Datos Fiscales ?", "", False)
                    ' On Yes each queued NIF becomes a fiscal-data record built from the row it
                    ' was first seen on. Crear's result is not checked, so the loop goes on
                    ' regardless of what it returns.
                    If MsgBox(K, MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        btnGenerarAssentaments.Visible = True
                        'Codi de Nou Compte
                        For I = 0 To Nifs2 - 1
                            J = Int(mBPlong * (I + 1) / Nifs2)
                            ToolStripBarraProgrés.Text = Strings.Left(StrDup(J, "█") & StrDup(mBPlong, "·"), mBPlong)
                            ToolStripProcésEnCurs.Text = NifNou(I) & "   " & NomNou(I) & "   " & AdreçaCodiPostNoma(I) & "   "
                            StatusStrip1.Refresh()
                            With MyClient
                                .Buidar()
                                .DadFisNif = NifNou(I)
                                .DadFisNom = NomNou(I)
                                .DadFisCarrer = AdreçaFiscNoma(I)
                                .DadFisPoblació = AdreçaPoblaciNoma(I)
                                .DadFisCodiPostal = AdreçaCodiPostNoma(I)
                                .DadFisPaís = AdreçaPaisNoma(I)
                                MyClient.Crear(LaActual, Nothing)
                            End With
                        Next
                    End If
                End If
            End If
            ' Clears the progress display after a normal finish. Every early Exit Sub above leaves
            ' it as it is.
            ToolStripBarraProgrés.Text = ""
            ToolStripProcésEnCurs.Text = ""
            StatusStrip1.Refresh()

        Catch ex As Exception
            ' Any exception hides the button, restores the cursor, shows the message and clears
            ' the progress display. Codes already written to rows stay in the grid.
            btnGenerarAssentaments.Visible = False
            Me.Cursor = Cursors.Default
            'Si hi ha error...
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ToolStripBarraProgrés.Text = ""
            ToolStripProcésEnCurs.Text = ""
            StatusStrip1.Refresh()
        End Try
    End Sub


End Class
