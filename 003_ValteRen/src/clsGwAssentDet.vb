' Keeps one line of an accounting entry from the AssentDet table, together with its optional text
' in AssentDetNotes and the entry header object clsAssentCap. Carregar fills the public fields
' from the database and loads the header. CrearNouAssentDet inserts a line whose AsdIdDet is still
' 0 and reads the new id back. Desar rewrites an existing line and brings its note row into line
' with AsdnNota. AcumularAssentament uses the fields plus the header's date, type and settings to
' add or subtract AsdImport in the per-period running totals of Comptes at every account level and
' of Centres for the combined cost-centre code, and makes sure matching Pressupost and Partides
' rows exist. Most methods accept an optional open connection and open and close their own when
' none is passed, and most failures end in a message box and a False, 0 or early return rather
' than an exception.
Imports System.Data.OleDb

''' <summary>
''' One instance holds one line at a time: Carregar and CrearNouAssentDet overwrite the fields they
''' read, and Buidar resets them, while clsAssentCap stays the same object for the life of the
''' instance.
''' </summary>
Public Class clsGwAssentDet

    ''' <summary>
    ''' Zero means the line is not yet stored. CrearNouAssentDet inserts only while it is 0; Desar,
    ''' CrearNota and the note lookups use it as the key and do nothing useful while it is 0.
    ''' </summary>
    Public AsdIdDet As Long
    ''' <summary>
    ''' Must be nonzero for CrearNouAssentDet to insert. Carregar passes it to clsAssentCap.Carregar
    ''' to load the matching header.
    ''' </summary>
    Public AsdIdCap As Long
    ''' <summary>
    ''' Must be nonzero for an insert. Together with AsdIdCap it is the pair CrearNouAssentDet uses
    ''' to find the row it has just inserted and read back the generated AsdIdDet.
    ''' </summary>
    Public AsdLínia As Double
    ''' <summary>
    ''' For posting, its length must equal one of the configured level lengths and be at least 3,
    ''' and every shorter prefix at those levels must exist as a ComCodi in Comptes.
    ''' </summary>
    Public AsdCompte As String
    ''' <summary>
    ''' When not empty, and the costs option and an account flagged ComCostos are both present, this
    ''' code is placed in front of AsdCompte to build the Centres codes that receive the amount.
    ''' </summary>
    Public AsdCentreCost As String
    ''' <summary>
    ''' The numeric initialiser is converted to the string "0". AcumularAssentament treats both ""
    ''' and "0" as no budget. Desar only leaves the column out for "", so "0" is written as a value.
    ''' </summary>
    Public PreId As String = 0
    ''' <summary>
    ''' Same conventions as PreId. A value other than "" or "0" must be numeric text, because
    ''' AcumularAssentament converts it with CLng before any error handling.
    ''' </summary>
    Public PrePParId As String = 0
    Public AsdComentari As String
    ''' <summary>
    ''' "D" in either case sends the amount to the Deure columns; any other value, empty included,
    ''' sends it to the Haver columns.
    ''' </summary>
    Public AsdDH As String
    Public AsdDescripció As String
    Public AsdControl As String
    Public AsdRefDocument As String
    ''' <summary>
    ''' AcumularAssentament multiplies it by xSigne, so a call with -1 after a call with 1, with the
    ''' fields unchanged, cancels the earlier posting.
    ''' </summary>
    Public AsdImport As Double
    Public AsdIdDivisa As String
    Public AsdImportDivisa As Double
    Public AsdAuxiliar As Double
    ''' <summary>
    ''' The value "0" makes AcumularAssentament return True without touching any totals.
    ''' </summary>
    Public AsdTipus As String
    ''' <summary>
    ''' Written on its own by DesarVerificacio and, for all lines of an account prefix, by
    ''' DesarVerificacioTotElCompte.
    ''' </summary>
    Public AsdVerificat As Boolean

    'nota dins la taula assentDetNotes
    Public AsdnIdDet As Long
    ''' <summary>
    ''' Trimmed before saving. In Desar an empty value deletes an existing note row, and a non-empty
    ''' value creates or updates it.
    ''' </summary>
    Public AsdnNota As String

    'Dades cap assentament
    Public clsAssentCap As New clsGwAssentCap

    'Public: S'al·lisa l'enter xSigne (1=sumar, -1=restar) al pla de comptes

    Public Function AcumularAssentament(ByVal xSigne As Integer) As Boolean

        'Al·lisa l'enter xSigne (1=sumar, -1=restar) al pla de comptes

        ' DESCRIPCIÓ DELS PASSOS QUE SEGUEIX AQUEST CODI:

        ' 1) Agafa l'any de l'assentament
        ' 2) Analitza si la data és correcta
        ' 3) Llegeix el pla de comptes
        ' 4) Suma (xSigne=1) o resta (xSigne=-1) els imports

        Dim Compte, Compte2 As String
        ' aPres and aPPar receive the PreCodi and ParCodi found for PreId and PrePParId. If no row
        ' is found, ExecuteScalar gives Nothing, which VB string comparison treats as "", so the
        ' budget and item steps below are skipped.
        Dim aPres As String = ""
        Dim aPPar As String = ""
        Dim aCosto As String = ""
        Dim Presupost As String = ""
        Dim Partida As String = ""
        Dim cm2 As OleDbCommand
        Dim sql As String
        Dim consulta As String
        Dim x, Codi As String 'codi del compte
        ' Index into NivellsCostosComptes, found the same way Nivell is found in Nivells, but
        ' matched against the length of the combined cost-centre and account code.
        Dim s As Integer 'índex de la longitud del codi del compte del centre de cost
        ' One-based index of the level whose configured length equals the account length. The
        ' posting loop counts it down to 1, so it also sets how many prefixes are updated.
        Dim Nivell As Integer 'nivell dins el pla de comptes
        Dim RowComptes As DataRow 'per manipular dades
        Dim daComptes As OleDbDataAdapter
        Dim TaulaComptes As DataTable
        ' These one-element column arrays become the DataTables' PrimaryKey, which Rows.Find needs
        ' to look rows up by code.
        Dim matriuI0() As DataColumn
        Dim matriuI1() As DataColumn
        Dim matriuI2() As DataColumn
        Dim matriuI3() As DataColumn
        Dim SqlCentres As String
        Dim RowCentres As DataRow 'per manipular dades
        Dim daCentres As OleDbDataAdapter
        Dim TaulaCentres As DataTable
        Dim RowPressupost As DataRow 'per manipular dades
        Dim daPressupost As OleDbDataAdapter
        Dim TaulaPressupost As DataTable
        Dim RowPartides As DataRow 'per manipular dades
        Dim daPartides As OleDbDataAdapter
        Dim TaulaPartides As DataTable
        Dim i As Byte 'índex
        Dim ComptesMostra As Boolean
        Dim Column1, Column2, Column3, Nom, Compte21, NomCompte21 As String
        Dim Any As Integer
        Dim Imp As Double
        Dim Dh As String
        Dim ConteComptes As Integer 'recompta els imports
        Dim Tipus As String
        ' This connection uses the active company's connection string and serves only the two code
        ' lookups below. It is closed before posting, and every later step opens its own
        ' connection from ClsComptabilitat.CadenaConnexió.
        Dim cn As New OleDbConnection(modValteRen.LaActual.CadenaConnexió)
        cn.Open()

        ' The result starts False, becomes True once the line-type check passes, and goes back to
        ' False on any validation failure or caught exception. Problems are shown in message
        ' boxes, so callers only see the Boolean.
        AcumularAssentament = False
        ' A line of type "0" is not posted anywhere. The connection opened above is closed and the
        ' method reports success.
        If AsdTipus = "0" Then 'assentament d'execució d'obra
            AcumularAssentament = True
            cn.Close()
            cn.Dispose()
        Else
            ComptesMostra = False
            AcumularAssentament = True
            ' -1 marks "no period found yet". The checks below either replace it with a period
            ' from 0 to 13 or leave it, which rejects the date.
            Any = -1
            Compte = AsdCompte
            If Compte Is Nothing Then Compte = ""
            Compte2 = AsdCentreCost
            If Compte2 Is Nothing Then Compte2 = ""
            ' The lookups run before the Try blocks, so a non-numeric PreId or PrePParId makes
            ' CLng throw straight to the caller.
            If PreId <> "" And PreId <> "0" Then
                sql = "Select PreCodi from Pressupost where PreId = ?"
                cm2 = New OleDbCommand(sql, cn)
                cm2.Parameters.AddWithValue("@PreId", CLng(PreId))
                aPres = cm2.ExecuteScalar
            End If
            If PrePParId <> "" And PrePParId <> "0" Then
                sql = "Select ParCodi from Partides where ParId = ?"
                cm2 = New OleDbCommand(sql, cn)
                cm2.Parameters.AddWithValue("@ParId", CLng(PrePParId))
                aPPar = cm2.ExecuteScalar
            End If
            cn.Close()
            cn.Dispose()
            ' Combined code used for Centres. For example, centre "01" and account "62900001" give
            ' "0162900001", and its prefixes at the configured cost levels are the rows updated.
            Compte21 = Compte2 & Compte
            ' aCosto is only used in the budget step's error message.
            aCosto = aPres & Compte
            ' xSigne 1 adds the amount and -1 subtracts it. For example, AsdImport 250 with xSigne
            ' -1 gives Imp -250, which every column update below adds.
            Imp = AsdImport * xSigne
            Tipus = clsAssentCap.AscTipus
            'a l'obertura precuadrar apertura i final del balanç
            Dim dAscData As Date
            ' The header date and type decide the period index Any. The header must already be
            ' loaded, for example through Carregar, or these checks compare against an empty date.
            dAscData = clsAssentCap.AscData
            ' An entry of type "O" dated exactly on the accounting start date goes to period 0
            ' instead of the period of its month.
            If dAscData = clsAssentCap.ClsComptabilitat.DataInici And Tipus = "O" Then
                Any = 0
            End If
            ' Entries of type "R" or "T" dated exactly on the accounting end date go to period 13.
            ' Any other type on that date falls through to the month rule below.
            If dAscData = clsAssentCap.ClsComptabilitat.DataFi And Tipus = "R" Then
                Any = 13
            End If
            If dAscData = clsAssentCap.ClsComptabilitat.DataFi And Tipus = "T" Then
                Any = 13
            End If
            ' Runs only when no special case matched. Any date inside the accounting range takes
            ' the period MesToPer returns for its month, and a date outside the range leaves Any
            ' at -1.
            If dAscData >= clsAssentCap.ClsComptabilitat.DataInici And dAscData <= clsAssentCap.ClsComptabilitat.DataFi And Any = -1 Then
                Any = clsAssentCap.ClsComptabilitat.MesToPer(Month(dAscData))
            End If
            ' A rejected date only sets the result to False here. The Try block below still opens
            ' Comptes, but its loop does not run because the result is already False.
            If Any = -1 Then
                MsgBox("Data incorrecta" & fCR(1) & dAscData)
                AcumularAssentament = False
            End If
            If AcumularAssentament = True Then
                Nivell = -1
                ' If several levels had the same length, the last one matching would win. For
                ' example, with level lengths 3, 4 and 8, an 8-character account gives Nivell 3
                ' and a 5-character account leaves Nivell at -1.
                For i = 1 To clsAssentCap.ClsComptabilitat.NivellsQuants
                    If clsAssentCap.ClsComptabilitat.Nivells(i - 1) = Len(Compte) Then
                        Nivell = i
                    End If
                Next
                ' Accounts shorter than 3 characters, or whose length matches no level, are
                ' rejected before anything is written.
                If Nivell < 1 Or Len(Compte) < 3 Then
                    MsgBox(Compte & " : El nombre de dígits del codi de compte no és correcte.")
                    AcumularAssentament = False
                End If
            End If
            ReDim matriuI0(0)
            ReDim matriuI1(0)
            ReDim matriuI2(0)
            ReDim matriuI3(0)
            Try
                'recompta els imports dels comptes que facin part de l'assentament
                cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                cn.Open()
                ' The whole Comptes table is loaded into memory. The command builder derives the
                ' UPDATE that daComptes.Update uses to write back the rows changed in the loop.
                sql = "Select * From Comptes Order by ComCodi"
                daComptes = New OleDbDataAdapter(sql, cn)
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(daComptes)
                daComptes.UpdateCommand = cb.GetUpdateCommand()
                TaulaComptes = New DataTable
                daComptes.Fill(TaulaComptes)
                matriuI0(0) = TaulaComptes.Columns("ComCodi")
                ' ComCodi must be unique for the primary key to be set. Rows.Find below depends on
                ' this key.
                TaulaComptes.PrimaryKey = matriuI0
                Column1 = ""

                ' With an empty Comptes table nothing is posted and no message is shown.
                If TaulaComptes.Rows.Count > 0 Then
                    ' Walks the levels from the longest down to the shortest. With level lengths
                    ' 3, 4 and 8 and account "43000012", it updates "43000012", then "4300", then
                    ' "430", so every parent level gets the same amount.
                    While Nivell > 0 And AcumularAssentament = True

                        x = Left(Compte, clsAssentCap.ClsComptabilitat.Nivells(Nivell - 1))
                        RowComptes = TaulaComptes.Rows.Find(x)
                        If x = Compte AndAlso RowComptes IsNot Nothing Then
                            Column1 = RowComptes("ComDescripció") & ""
                        End If
                        ' A missing prefix stops the loop. Rows already changed for longer
                        ' prefixes in earlier passes are still written by the Update after the
                        ' loop.
                        If RowComptes Is Nothing Then
                            AcumularAssentament = False
                            MsgBox(Compte & " : " & Trad("El compte no existeix{ES}Lacuenta no existe"))
                        Else

                            ' A single visited account with ComCostos set, under the costs option,
                            ' turns on the cost-centre, budget and item steps further down.
                            If clsAssentCap.ClsComptabilitat.OpcióCostos Then
                                If CBool(RowComptes("ComCostos")) Then
                                    ComptesMostra = True
                                End If
                            End If
                            ' Each column NN holds the cumulative total up to period NN, so the
                            ' amount goes into the line's period and every later one. For example,
                            ' Any 3 changes columns 03 to 13 (11 columns) and leaves 00 to 02
                            ' untouched.
                            If UCase(AsdDH) = "D" Then
                                ' Column 00 changes only for period 0, so an opening entry (Any 0)
                                ' changes all 14 columns from 00 to 13.
                                If Any = 0 Then
                                    RowComptes("ComDeure00") += Imp
                                End If
                                If Any <= 1 Then
                                    RowComptes("ComDeure01") += Imp
                                End If
                                If Any <= 2 Then
                                    RowComptes("ComDeure02") += Imp
                                End If
                                If Any <= 3 Then
                                    RowComptes("ComDeure03") += Imp
                                End If
                                If Any <= 4 Then
                                    RowComptes("ComDeure04") += Imp
                                End If
                                If Any <= 5 Then
                                    RowComptes("ComDeure05") += Imp
                                End If
                                If Any <= 6 Then
                                    RowComptes("ComDeure06") += Imp
                                End If
                                If Any <= 7 Then
                                    RowComptes("ComDeure07") += Imp
                                End If
                                If Any <= 8 Then
                                    RowComptes("ComDeure08") += Imp
                                End If
                                If Any <= 9 Then
                                    RowComptes("ComDeure09") += Imp
                                End If
                                If Any <= 10 Then
                                    RowComptes("ComDeure10") += Imp
                                End If
                                If Any <= 11 Then
                                    RowComptes("ComDeure11") += Imp
                                End If
                                If Any <= 12 Then
                                    RowComptes("ComDeure12") += Imp
                                End If
                                ' Because a valid Any never exceeds 13, column 13 receives every
                                ' posted amount, and Any 13 changes only this column.
                                If Any <= 13 Then
                                    RowComptes("ComDeure13") += Imp
                                End If

                            Else
                                ' Same cumulative pattern as the Deure branch, applied to the
                                ' Haver columns.
                                If Any = 0 Then
                                    RowComptes("ComHaver00") += Imp
                                End If
                                If Any <= 1 Then
                                    RowComptes("ComHaver01") += Imp
                                End If
                                If Any <= 2 Then
                                    RowComptes("ComHaver02") += Imp
                                End If
                                If Any <= 3 Then
                                    RowComptes("ComHaver03") += Imp
                                End If
                                If Any <= 4 Then
                                    RowComptes("ComHaver04") += Imp
                                End If
                                If Any <= 5 Then
                                    RowComptes("ComHaver05") += Imp
                                End If
                                If Any <= 6 Then
                                    RowComptes("ComHaver06") += Imp
                                End If
                                If Any <= 7 Then
                                    RowComptes("ComHaver07") += Imp
                                End If
                                If Any <= 8 Then
                                    RowComptes("ComHaver08") += Imp
                                End If
                                If Any <= 9 Then
                                    RowComptes("ComHaver09") += Imp
                                End If
                                If Any <= 10 Then
                                    RowComptes("ComHaver10") += Imp
                                End If
                                If Any <= 11 Then
                                    RowComptes("ComHaver11") += Imp
                                End If
                                If Any <= 12 Then
                                    RowComptes("ComHaver12") += Imp
                                End If
                                If Any <= 13 Then
                                    RowComptes("ComHaver13") += Imp
                                End If
                            End If
                        End If
                        Nivell -= 1
                    End While
                    ' The changed rows are written in a single Update after all levels are
                    ' processed, then marked unchanged in memory.
                    daComptes.Update(TaulaComptes)
                    TaulaComptes.AcceptChanges()

                End If
                TaulaComptes.Dispose()
                daComptes.Dispose()
                cn.Close()
                cn.Dispose()
            Catch ex As Exception
                ' The message shows the account and file name. An exception raised before the
                ' Update leaves Comptes untouched in the database, and the method ends without
                ' running the later steps.
                MessageBox.Show(Trad("ERROR acumulant l'assentament al pla de comptes:{ES}ERROR acumulando el asiento en el plan de cuentas:") & Compte & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
                AcumularAssentament = False
                If daComptes IsNot Nothing Then daComptes.Dispose()
                cn.Close()
                cn.Dispose()
                Exit Function
            End Try

            ' The cost-centre step needs a centre code, the costs option and at least one visited
            ' account flagged ComCostos.
            If Compte2 <> "" Then

                If clsAssentCap.ClsComptabilitat.OpcióCostos And ComptesMostra Then
                    s = -1
                    For i = 1 To clsAssentCap.ClsComptabilitat.NivellsCostosComptesQuants
                        ' Matches the length of the combined code against the configured cost
                        ' levels. For example, with a centre "01" and an 8-character account, only
                        ' a configured length of 10 gives s a value.
                        If clsAssentCap.ClsComptabilitat.NivellsCostosComptes(i - 1) = Len(Compte21) Then
                            s = i
                        End If
                    Next
                    ' As with the account check, the failure only sets the result to False here.
                    ' The loop below is then skipped because it tests the result.
                    If s < 1 Then
                        MsgBox(Compte & ", " & Compte2 & " : " & Trad("El nombre de dígits del codi de compte o del centre de cost no és correcte.{ES}El número de dígitos del código de cuenta o del centro de coste no es correcto."))
                        AcumularAssentament = False
                    End If

                    Try
                        cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                        cn.Open()
                        'SqlCentres
                        SqlCentres = "Select * From Centres Order by CenCodi"
                        ' Centres needs an insert command as well as an update command, because
                        ' missing combined codes are created as new rows inside the loop.
                        daCentres = New OleDbDataAdapter(SqlCentres, cn)
                        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(daCentres)
                        daCentres.UpdateCommand = cb.GetUpdateCommand()
                        daCentres.InsertCommand = cb.GetInsertCommand()
                        TaulaCentres = New DataTable
                        daCentres.Fill(TaulaCentres)
                        matriuI1(0) = TaulaCentres.Columns("CenCodi")
                        TaulaCentres.PrimaryKey = matriuI1

                        'SqlComptes
                        sql = "Select * From Comptes Order by ComCodi"
                        daComptes = New OleDbDataAdapter(sql, cn)
                        TaulaComptes = New DataTable
                        daComptes.Fill(TaulaComptes)
                        matriuI0(0) = TaulaComptes.Columns("ComCodi")
                        TaulaComptes.PrimaryKey = matriuI0

                        If TaulaCentres.Rows.Count = 0 Then
                            AcumularAssentament = False
                            MsgBox(Trad("No existeix cap centre de cost.{ES}No existe ningún centro de coste."), vbExclamation)
                        Else

                            ' The bare centre code must exist as a CenCodi before any combined
                            ' code is touched. Otherwise the step fails without writing anything.
                            RowCentres = TaulaCentres.Rows.Find(Compte2)

                            If RowCentres Is Nothing Then
                                AcumularAssentament = False
                                MsgBox(Compte2 & " : " & Trad("El centre de cost no existeix{ES}El centro de coste no existe"), vbExclamation)

                            Else


                                ' Walks the cost levels from the longest down to the shortest in
                                ' the same way as the account loop, using prefixes of the combined
                                ' code.
                                While s > 0 And AcumularAssentament = True

                                    x = Left(Compte21, clsAssentCap.ClsComptabilitat.NivellsCostosComptes(s - 1))
                                    RowCentres = TaulaCentres.Rows.Find(x)

                                    ' A missing combined code is created on the fly, and its
                                    ' description comes from the account part of the code.
                                    If RowCentres Is Nothing Then
                                        'IMPORTANTÍSIM: Si no existeix el compte d'aquest balanç de sumes i saldos es crea
                                        RowComptes = TaulaComptes.Rows.Find(Mid(x, clsAssentCap.ClsComptabilitat.LongitudCentreCostOperatiu + 1))
                                        If RowComptes Is Nothing Then
                                            NomCompte21 = ""
                                        Else
                                            NomCompte21 = RowComptes("ComDescripció") & ""
                                        End If
                                        ' All 28 period columns start at 0, so the cumulative
                                        ' additions below begin from zero on a new row.
                                        RowCentres = TaulaCentres.NewRow
                                        RowCentres("CenCodi") = x
                                        RowCentres("CenDescripció") = NomCompte21
                                        RowCentres("CenDeure00") = 0
                                        RowCentres("CenHaver00") = 0
                                        RowCentres("CenDeure01") = 0
                                        RowCentres("CenHaver01") = 0
                                        RowCentres("CenDeure02") = 0
                                        RowCentres("CenHaver02") = 0
                                        RowCentres("CenDeure03") = 0
                                        RowCentres("CenHaver03") = 0
                                        RowCentres("CenDeure04") = 0
                                        RowCentres("CenHaver04") = 0
                                        RowCentres("CenDeure05") = 0
                                        RowCentres("CenHaver05") = 0
                                        RowCentres("CenDeure06") = 0
                                        RowCentres("CenHaver06") = 0
                                        RowCentres("CenDeure07") = 0
                                        RowCentres("CenHaver07") = 0
                                        RowCentres("CenDeure08") = 0
                                        RowCentres("CenHaver08") = 0
                                        RowCentres("CenDeure09") = 0
                                        RowCentres("CenHaver09") = 0
                                        RowCentres("CenDeure10") = 0
                                        RowCentres("CenHaver10") = 0
                                        RowCentres("CenDeure11") = 0
                                        RowCentres("CenHaver11") = 0
                                        RowCentres("CenDeure12") = 0
                                        RowCentres("CenHaver12") = 0
                                        RowCentres("CenDeure13") = 0
                                        RowCentres("CenHaver13") = 0
                                        TaulaCentres.Rows.Add(RowCentres)

                                    End If

                                    ' Same cumulative rule as for Comptes. A line in period 5
                                    ' changes CenDeure05 to CenDeure13, or the matching Haver
                                    ' columns.
                                    If UCase(AsdDH) = "D" Then
                                        If Any = 0 Then
                                            RowCentres("CenDeure00") += Imp
                                        End If
                                        If Any <= 1 Then
                                            RowCentres("CenDeure01") += Imp
                                        End If
                                        If Any <= 2 Then
                                            RowCentres("CenDeure02") += Imp
                                        End If
                                        If Any <= 3 Then
                                            RowCentres("CenDeure03") += Imp
                                        End If
                                        If Any <= 4 Then
                                            RowCentres("CenDeure04") += Imp
                                        End If
                                        If Any <= 5 Then
                                            RowCentres("CenDeure05") += Imp
                                        End If
                                        If Any <= 6 Then
                                            RowCentres("CenDeure06") += Imp
                                        End If
                                        If Any <= 7 Then
                                            RowCentres("CenDeure07") += Imp
                                        End If
                                        If Any <= 8 Then
                                            RowCentres("CenDeure08") += Imp
                                        End If
                                        If Any <= 9 Then
                                            RowCentres("CenDeure09") += Imp
                                        End If
                                        If Any <= 10 Then
                                            RowCentres("CenDeure10") += Imp
                                        End If
                                        If Any <= 11 Then
                                            RowCentres("CenDeure11") += Imp
                                        End If
                                        If Any <= 12 Then
                                            RowCentres("CenDeure12") += Imp
                                        End If
                                        If Any <= 13 Then
                                            RowCentres("CenDeure13") += Imp
                                        End If
                                    Else
                                        If Any = 0 Then
                                            RowCentres("CenHaver00") += Imp
                                        End If
                                        If Any <= 1 Then
                                            RowCentres("CenHaver01") += Imp
                                        End If
                                        If Any <= 2 Then
                                            RowCentres("CenHaver02") += Imp
                                        End If
                                        If Any <= 3 Then
                                            RowCentres("CenHaver03") += Imp
                                        End If
                                        If Any <= 4 Then
                                            RowCentres("CenHaver04") += Imp
                                        End If
                                        If Any <= 5 Then
                                            RowCentres("CenHaver05") += Imp
                                        End If
                                        If Any <= 6 Then
                                            RowCentres("CenHaver06") += Imp
                                        End If
                                        If Any <= 7 Then
                                            RowCentres("CenHaver07") += Imp
                                        End If
                                        If Any <= 8 Then
                                            RowCentres("CenHaver08") += Imp
                                        End If
                                        If Any <= 9 Then
                                            RowCentres("CenHaver09") += Imp
                                        End If
                                        If Any <= 10 Then
                                            RowCentres("CenHaver10") += Imp
                                        End If
                                        If Any <= 11 Then
                                            RowCentres("CenHaver11") += Imp
                                        End If
                                        If Any <= 12 Then
                                            RowCentres("CenHaver12") += Imp
                                        End If
                                        If Any <= 13 Then
                                            RowCentres("CenHaver13") += Imp
                                        End If
                                    End If
                                    ' Centres is written once per level, so each new or changed
                                    ' row is saved before the next prefix is processed, and a
                                    ' failure at a shorter prefix leaves the longer ones already
                                    ' stored.
                                    daCentres.Update(TaulaCentres)
                                    TaulaCentres.AcceptChanges()
                                    s -= 1
                                End While

                            End If
                        End If
                        TaulaCentres.Dispose()
                        daCentres.Dispose()
                        TaulaComptes.Dispose()
                        daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                    Catch ex As Exception
                        ' The message shows the combined code. Saves already made for earlier
                        ' levels stay in the database.
                        MessageBox.Show(Trad("ERROR acumulant l'assentament als centres de cost:{ES}ERROR acumulando el asiento en los centros de coste:") & Compte21 & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
                        AcumularAssentament = False
                        If daCentres IsNot Nothing Then daCentres.Dispose()
                        If daComptes IsNot Nothing Then daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                        Exit Function
                    End Try

                End If
            End If

            'acumular al pressupost
            If aPres <> "" Then
                ' Budget step: it only checks that a Pressupost row keyed by the looked-up PreCodi
                ' exists and adds one if not. No amounts are written here.
                If clsAssentCap.ClsComptabilitat.OpcióCostos And ComptesMostra Then
                    Try
                        cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                        cn.Open()
                        'SqlPressupost
                        sql = "Select * From Pressupost Order by PreId"
                        daPressupost = New OleDbDataAdapter(sql, cn)
                        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(daPressupost)
                        daPressupost.UpdateCommand = cb.GetUpdateCommand()
                        daPressupost.InsertCommand = cb.GetInsertCommand()
                        TaulaPressupost = New DataTable
                        daPressupost.Fill(TaulaPressupost)
                        matriuI2(0) = TaulaPressupost.Columns("PreCodi")
                        TaulaPressupost.PrimaryKey = matriuI2

                        'SqlComptes
                        sql = "Select * From Comptes Order by ComCodi"
                        daComptes = New OleDbDataAdapter(sql, cn)
                        TaulaComptes = New DataTable
                        daComptes.Fill(TaulaComptes)
                        matriuI0(0) = TaulaComptes.Columns("ComCodi")
                        TaulaComptes.PrimaryKey = matriuI0

                        ' An empty Pressupost table is reported as an error and the step writes
                        ' nothing.
                        If TaulaPressupost.Rows.Count = 0 Then
                            AcumularAssentament = False
                            MsgBox(Trad("No existeix cap pressupost.{ES}No existe ningún presupuesto"))
                        Else
                            RowPressupost = TaulaPressupost.Rows.Find(aPres)
                            x = aPres
                            RowPressupost = TaulaPressupost.Rows.Find(x)
                            If RowPressupost Is Nothing Then

                                RowComptes = TaulaComptes.Rows.Find(Mid(x, clsAssentCap.ClsComptabilitat.LongitudCentreCostOperatiu + 1))
                                If RowComptes Is Nothing Then
                                    NomCompte21 = ""
                                Else
                                    NomCompte21 = RowComptes("ComDescripció") & ""
                                End If
                                ' The new row sets only PreCodi, and the adapter's insert command
                                ' writes it on the next Update.
                                RowPressupost = TaulaPressupost.NewRow
                                RowPressupost("PreCodi") = x
                                TaulaPressupost.Rows.Add(RowPressupost)
                            End If

                            ' With no new row, this Update has no changes to send.
                            daPressupost.Update(TaulaPressupost)
                            TaulaPressupost.AcceptChanges()

                            s -= 1
                        End If
                        TaulaPressupost.Dispose()
                        daPressupost.Dispose()
                        TaulaComptes.Dispose()
                        daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(Trad("ERROR acumulant l'assentament als centres de cost:{ES}ERROR acumulando el asiento en los centros de coste:") & aCosto & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
                        AcumularAssentament = False
                        If daPressupost IsNot Nothing Then daPressupost.Dispose()
                        If daComptes IsNot Nothing Then daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                        Exit Function
                    End Try
                End If
            End If

            'acumular a la partida
            If aPPar <> "" Then
                ' Item step: it works like the budget step, but on Partides keyed by ParCodi,
                ' using the code looked up from PrePParId.
                If clsAssentCap.ClsComptabilitat.OpcióCostos And ComptesMostra Then
                    Try
                        cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                        cn.Open()

                        'SqlPartides
                        sql = "Select * From Partides Order by ParId"
                        daPartides = New OleDbDataAdapter(sql, cn)
                        Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(daPartides)
                        daPartides.UpdateCommand = cb.GetUpdateCommand()
                        daPartides.InsertCommand = cb.GetInsertCommand()
                        TaulaPartides = New DataTable
                        daPartides.Fill(TaulaPartides)
                        ' ParCodi must be unique for the primary key to be set and for Find to
                        ' work.
                        matriuI3(0) = TaulaPartides.Columns("ParCodi")
                        TaulaPartides.PrimaryKey = matriuI3

                        'SqlComptes
                        sql = "Select * From Comptes Order by ComCodi"
                        daComptes = New OleDbDataAdapter(sql, cn)
                        TaulaComptes = New DataTable
                        daComptes.Fill(TaulaComptes)
                        matriuI0(0) = TaulaComptes.Columns("ComCodi")
                        TaulaComptes.PrimaryKey = matriuI0

                        If TaulaPartides.Rows.Count = 0 Then
                            AcumularAssentament = False
                            MsgBox(Trad("No existeix cap partida.{ES}No existe ningún partida"))
                        Else
                            RowPartides = TaulaPartides.Rows.Find(aPPar)
                            x = aPPar
                            RowPartides = TaulaPartides.Rows.Find(x)
                            If RowPartides Is Nothing Then

                                RowComptes = TaulaComptes.Rows.Find(Mid(x, clsAssentCap.ClsComptabilitat.LongitudCentreCostOperatiu + 1))
                                If RowComptes Is Nothing Then
                                    NomCompte21 = ""
                                Else
                                    NomCompte21 = RowComptes("ComDescripció") & ""
                                End If
                                ' The new row sets only ParCodi.
                                RowPartides = TaulaPartides.NewRow
                                RowPartides("ParCodi") = x
                                TaulaPartides.Rows.Add(RowPartides)
                            End If

                            daPartides.Update(TaulaPartides)
                            TaulaPartides.AcceptChanges()

                            s -= 1
                        End If
                        TaulaPartides.Dispose()
                        daPartides.Dispose()
                        TaulaComptes.Dispose()
                        daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                    Catch ex As Exception
                        ' As with the other steps, the error ends the method with False, and any
                        ' earlier steps already written stay saved.
                        MessageBox.Show(Trad("ERROR acumulant l'assentament als centres de cost:{ES}ERROR acumulando el asiento en los centros de coste:") & Partida & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
                        AcumularAssentament = False
                        If daPartides IsNot Nothing Then daPartides.Dispose()
                        If daComptes IsNot Nothing Then daComptes.Dispose()
                        cn.Close()
                        cn.Dispose()
                        Exit Function
                    End Try
                End If
            End If

        End If

    End Function

    ''' <summary>
    ''' Buidar les dades de la línia d'assentament
    ''' </summary>
    Public Sub Buidar()

        ' Resets every stored field but leaves clsAssentCap as it is. PreId and PrePParId become
        ' "", not "0", so a later Desar leaves those columns out of the UPDATE.
        AsdIdDet = 0
        AsdIdCap = 0
        AsdLínia = 0
        AsdCompte = ""
        AsdCentreCost = ""
        AsdDH = ""
        AsdDescripció = ""
        AsdControl = ""
        AsdImport = 0
        AsdIdDivisa = ""
        AsdImportDivisa = 0
        AsdAuxiliar = 0
        AsdTipus = ""
        AsdVerificat = False

        'nota dins la taula assentDetNotes
        AsdnIdDet = 0
        AsdnNota = ""
        PreId = ""
        PrePParId = ""
        AsdRefDocument = ""
        AsdComentari = ""


    End Sub

    ''' <summary>
    ''' Carregar les dades de la línia d'assentament
    ''' </summary>
    ''' <param name="xId"></param>
    ''' <param name="xConn"></param>
    Public Sub Carregar(ByVal xId As Long, Optional ByVal xConn As OleDbConnection = Nothing)

        ' Clearing first means an id of 0 or an id with no row leaves the instance empty instead
        ' of keeping an earlier line's values.
        Buidar()
        Dim dr As DataRow
        Dim sql As String
        Dim adp As OleDbDataAdapter
        Dim dt As DataTable
        If xId = 0 Then Exit Sub

        Const taula As String = "AssentDet"
        Const camp As String = "AsdIdDet"
        Dim matriu(0) As DataColumn

        Try
            Dim cn As OleDbConnection
            ' The method closes a connection only if it opened it. A connection passed by the
            ' caller stays open.
            If IsNothing(xConn) Then
                cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                cn.Open()
            Else
                cn = xConn
            End If
            ' The LEFT JOIN returns the line even without a note. In that case the note columns
            ' are null, giving AsdnIdDet 0 and AsdnNota "". Only the first returned row is read.
            sql = "SELECT AssentDet.*, AssentDetNotes.* FROM AssentDet LEFT JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet Where AsdIdDet = " & xId

            adp = New OleDbDataAdapter(sql, cn)
            dt = New DataTable
            adp.Fill(dt)

            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)

                If Not dr Is Nothing Then
                    ' Numeric columns go through NullToZero, and text columns are joined with ""
                    ' so that a null becomes an empty string.
                    AsdIdDet = NullToZero(dr.Item("AsdIdDet"))
                    AsdIdCap = NullToZero(dr.Item("AsdIdCap"))
                    AsdLínia = NullToZero(dr.Item("AsdLínia"))
                    AsdCompte = dr.Item("AsdCompte") & ""
                    AsdCentreCost = dr.Item("AsdCentreCost") & ""
                    PreId = dr.Item("PreId") & ""
                    PrePParId = dr.Item("PrePParId") & ""
                    AsdComentari = dr.Item("AsdComentari") & ""
                    AsdDH = dr.Item("AsdDH") & ""
                    AsdDescripció = dr.Item("AsdDescripció") & ""
                    AsdControl = dr.Item("AsdControl") & ""
                    AsdRefDocument = dr.Item("AsdRefDocument") & ""
                    AsdImport = NullToZero(dr.Item("AsdImport"))
                    AsdIdDivisa = dr.Item("AsdIdDivisa") & ""
                    AsdImportDivisa = NullToZero(dr.Item("AsdImportDivisa"))
                    AsdAuxiliar = NullToZero(dr.Item("AsdAuxiliar"))
                    AsdTipus = dr.Item("AsdTipus") & ""
                    AsdVerificat = dr.Item("AsdVerificat")

                    'nota dins la taula assentDetNotes
                    AsdnIdDet = NullToZero(dr.Item("AsdnIdDet"))
                    ' After the note, the header is loaded with the caller's xConn, not the
                    ' connection used here. When no connection was passed, clsAssentCap.Carregar
                    ' receives Nothing.
                    AsdnNota = dr.Item("AsdnNota") & ""

                    'carregar dades capçalera d'assentament
                    clsAssentCap.Carregar(clsAssentCap.ClsComptabilitat, AsdIdCap, xConn)

                End If

            End If
            dt.Dispose()
            adp.Dispose()
            If IsNothing(xConn) Then
                cn.Close()
                cn.Dispose()
            End If

        Catch ex As Exception
            ' Fields already assigned before the exception keep their values, because Buidar ran
            ' only at the start.
            MessageBox.Show("ERROR   clsGwAssentDet_Carregar" & fCR(2) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
            Exit Sub
        End Try


    End Sub


    ''' <summary>
    ''' Returns the AsdIdDet of the line with the given header id and line number, or 0 when there
    ''' is none or the query fails.
    ''' </summary>
    Public Function CercarIdDetPerIdCapMésLínia(ByVal xAsdIdCap As Long, ByVal xAsdLínia As Long, Optional ByVal xConn As OleDbConnection = Nothing) As Long


        CercarIdDetPerIdCapMésLínia = 0

        ' Obtenir l'enter AsdIdDet en funció de les dades de capçalera AsdIdCap i el número d'entrada AsdLínia .

        Dim cm2 As OleDbCommand
        Dim sql As String
        Dim cn2 As OleDbConnection
        Try

            ' With no connection passed, the read-only connection string is used, since this is a
            ' single read.
            If IsNothing(xConn) Then
                cn2 = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexióReadOnly)
                cn2.Open()
            Else
                cn2 = xConn
            End If

            sql = "SELECT AsdIdDet FROM AssentDet Where AsdIdCap = " & xAsdIdCap & " And AsdLínia = " & xAsdLínia
            cm2 = New OleDbCommand(sql, cn2)
            ' ExecuteScalar gives Nothing when no row matches, and NullToZero turns that into the
            ' 0 result.
            CercarIdDetPerIdCapMésLínia = NullToZero(cm2.ExecuteScalar)

            If IsNothing(xConn) Then
                cn2.Close()
                cn2.Dispose()
            End If

        Catch ex As Exception
            ' After an error the result keeps its initial 0.
            MessageBox.Show("ERROR   clsGwAssentDet_CercarIdDetPerIdCapMésLínia" & fCR(2) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
            Exit Function
        End Try


    End Function


    ''' <summary>
    ''' Crear un nou registre
    ''' </summary>
    ''' <param name="xConn"></param>
    Public Function CrearNouAssentDet(Optional ByVal xConn As OleDbConnection = Nothing) As Boolean

        CrearNouAssentDet = False

        Dim sql As String = ""

        ' A missing header id or line number returns False silently. No message is shown for this
        ' case.
        If AsdIdCap = 0 Or AsdLínia = 0 Then
        Else

            ' A line that already has an id is never inserted again, and the method returns False
            ' with no message.
            If AsdIdDet = 0 Then

                Try

                    Dim cn2 As OleDbConnection
                    Dim cm2 As OleDbCommand
                    Dim fil As Long

                    If IsNothing(xConn) Then
                        cn2 = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                        cn2.Open()
                    Else
                        cn2 = xConn
                    End If

                    ' Blank PreId and PrePParId are stored as "0", so the numeric columns get 0
                    ' instead of an empty value.
                    If IsNothing(PreId) Or PreId = "" Then
                        PreId = 0
                    End If
                    If IsNothing(PrePParId) Or PrePParId = "" Then
                        PrePParId = 0
                    End If
                    ' AsdIdDet is not in the column list; it is read back after the insert. The
                    ' description is cut to 35 characters and the control and document texts to 60
                    ' before insertion. The note is stored separately through CrearNota.
                    sql = "INSERT INTO AssentDet (AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdRefDocument, AsdImport, AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus, AsdVerificat, PreId, PrePParId, AsdComentari) VALUES (" &
                        aSqlPunt(AsdIdCap) & ", " &
                        aSqlPunt(AsdLínia) & ", " &
                        aSqlString(AsdCompte) & ", " &
                        aSqlString(AsdCentreCost) & ", " &
                        aSqlString(AsdDH) & ", " &
                        aSqlString(Left(AsdDescripció, 35)) & ", " &
                        aSqlString(Left(AsdControl, 60)) & ", " &
                        aSqlString(Left(AsdRefDocument, 60)) & ", " &
                        aSqlPunt(AsdImport) & ", " &
                        aSqlString(AsdIdDivisa) & ", " &
                        aSqlPunt(AsdImportDivisa) & ", " &
                        aSqlPunt(AsdAuxiliar) & ", " &
                        aSqlString(AsdTipus) & ", " &
                        aSqlBoolean(AsdVerificat) & ", " &
                        aSqlPunt(PreId) & ", " &
                        aSqlPunt(PrePParId) & ", " &
                        aSqlString(AsdComentari) & ")"

                    cm2 = New OleDbCommand(sql, cn2)
                    fil = cm2.ExecuteNonQuery()
                    ' A connection this method opened is closed right after the insert, and a
                    ' read-only one is opened to read the row back.
                    If IsNothing(xConn) Then
                        cn2.Close()
                        cn2.Dispose()
                    End If
                    Dim adp As New OleDbDataAdapter

                    If fil = 1 Then
                        ' The new row is found by its header id and line number, so the pair
                        ' should identify one row. If several match, the first row returned
                        ' supplies the id.
                        sql = "Select * From AssentDet Where AsdIdCap = " & aSqlPunt(AsdIdCap) & " And AsdLínia = " & aSqlPunt(AsdLínia)
                        If IsNothing(xConn) Then
                            cn2 = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexióReadOnly)
                            cn2.Open()
                        Else
                        End If

                        adp = New OleDbDataAdapter(sql, cn2)
                        Dim dt As New DataTable
                        adp.Fill(dt)
                        Dim dr As DataRow
                        If dt.Rows.Count > 0 Then
                            dr = dt.Rows(0)
                            If Not IsNothing(dr) Then
                                ' The fields are replaced with the stored values, so the instance
                                ' now holds the new AsdIdDet and the texts as truncated by the
                                ' insert.
                                AsdIdDet = dr.Item("AsdIdDet")
                                AsdIdCap = dr.Item("AsdIdCap")
                                AsdLínia = dr.Item("AsdLínia")
                                AsdCompte = dr.Item("AsdCompte") & ""
                                AsdCentreCost = dr.Item("AsdCentreCost") & ""
                                AsdDH = dr.Item("AsdDH") & ""
                                AsdDescripció = dr.Item("AsdDescripció") & ""
                                AsdControl = dr.Item("AsdControl") & ""
                                AsdRefDocument = dr.Item("AsdRefDocument") & ""
                                AsdImport = dr.Item("AsdImport")
                                AsdIdDivisa = dr.Item("AsdIdDivisa") & ""
                                AsdImportDivisa = dr.Item("AsdImportDivisa")
                                AsdAuxiliar = dr.Item("AsdAuxiliar")
                                AsdTipus = dr.Item("AsdTipus") & ""
                                AsdVerificat = dr.Item("AsdVerificat")
                                PreId = dr.Item("PreId") & ""
                                PrePParId = dr.Item("PrePParId") & ""
                                AsdComentari = dr.Item("AsdComentari") & ""
                            End If
                            ' The new id is also copied into pbTriat.
                            pbTriat = AsdIdDet
                            dt.Dispose()
                            adp.Dispose()

                            'nota
                            AsdnNota = Trim(AsdnNota)
                            ' The note is created only after AsdIdDet is known, because CrearNota
                            ' uses it as the key. The caller's xConn is passed on, so with Nothing
                            ' CrearNota opens its own connection.
                            If AsdnNota <> "" Then CrearNota(xConn)

                            CrearNouAssentDet = True
                        End If
                        If IsNothing(xConn) Then
                            cn2.Close()
                            cn2.Dispose()
                        End If

                    End If

                    ' Reached when the insert did not affect exactly one row or the row could not
                    ' be read back. The message includes the SQL used.
                    If Not CrearNouAssentDet Then
                        MsgBox("ERROR clsGwAssentDet_CrearNouAssentDet" & fCR(2) & " AsdIdCap : " & AsdIdCap & fCR(1) & " AsdLínia : " & AsdLínia & fCR(1) & " Compte : " & AsdCompte & fCR(1) & " Descripció: " & AsdDescripció & fCR(1) & " AsdImport : " & AsdImport & fCR(2) & sql, vbExclamation)
                    End If

                Catch ex As Exception
                    MsgBox("ERROR clsGwAssentDet_CrearNouAssentDet" & fCR(2) & " AsdIdCap : " & AsdIdCap & fCR(1) & " AsdLínia : " & AsdLínia & fCR(1) & " Compte : " & AsdCompte & fCR(1) & " Descripció: " & AsdDescripció & fCR(1) & " AsdImport : " & AsdImport & fCR(2) & sql & fCR(2) & ex.Message, vbExclamation)
                End Try
            End If
        End If

        Return CrearNouAssentDet

    End Function

    ''' <summary>
    ''' Inserts the note row for the current AsdIdDet, which must already be set. It has no error
    ''' handling of its own, so exceptions go back to the caller.
    ''' </summary>
    Public Sub CrearNota(Optional ByVal xConn As OleDbConnection = Nothing)


        Dim cn2 As OleDbConnection
        If IsNothing(xConn) Then
            cn2 = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
            cn2.Open()
        Else
            cn2 = xConn
        End If

        Dim sql As String
        Dim cm2 As OleDbCommand
        Dim fil As Long

        ' The note row is keyed by the line id, and AsdnNota is written as it stands. Callers trim
        ' it first.
        sql = "INSERT INTO AssentDetNotes (AsdnIdDet, AsdnNota) VALUES (" & aSqlPunt(AsdIdDet) & ", " &
                                                                aSqlString(AsdnNota) & ")"
        cm2 = New OleDbCommand(sql, cn2)
        fil = cm2.ExecuteNonQuery()
        ' Anything other than one inserted row only produces a warning; the line itself is not
        ' affected.
        If fil = 1 Then
        Else
            Dim msgCorrecte As String = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut crear la NOTA:{ES}No se ha podido crear la NOTA:") & fCR(1) & AsdnNota
            MsgBox(msgCorrecte, vbExclamation)
        End If

        If IsNothing(xConn) Then
            cn2.Close()
            cn2.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' Desar al registre de la BBDD
    ''' </summary>
    ''' <param name="xConn">Si es vol crear amb una connexió existent s'ha de passar la cadena Connexió</param>
    Public Sub Desar(Optional ByVal xConn As OleDbConnection = Nothing)

        ' Only stored lines can be saved. Use CrearNouAssentDet while AsdIdDet is 0.
        If AsdIdDet = 0 Then Exit Sub
        Dim sql, msgCorrecte As String

        Dim cn As New OleDbConnection

        Try
            ' The UPDATE includes PreId and PrePParId only when they are not empty. Both set
            ' writes both, PreId alone writes only PreId, and an empty PreId leaves both columns
            ' as stored.
            If PreId <> "" And PrePParId <> "" Then

                sql = "UPDATE AssentDet SET " &
                                           "AsdIdCap        = " & aSqlPunt(AsdIdCap) & ", " &
                                           "AsdLínia        = " & aSqlPunt(AsdLínia) & ", " &
                                           "AsdCompte       = " & aSqlString(AsdCompte) & ", " &
                                           "AsdCentreCost   = " & aSqlString(AsdCentreCost) & ", " &
                                           "PreId   = " & aSqlPunt(PreId) & ", " &
                                           "PrePParId   = " & aSqlPunt(PrePParId) & ", " &
                                           "AsdDH           = " & aSqlString(AsdDH) & ", " &
                                           "AsdDescripció   = " & aSqlString(Left(AsdDescripció, 35)) & ", " &
                                           "AsdControl      = " & aSqlString(Left(AsdControl, 60)) & ", " &
                                           "AsdRefDocument    = " & aSqlString(Left(AsdRefDocument, 60)) & ", " &
                                           "AsdImport       = " & aSqlPunt(AsdImport) & ", " &
                                           "AsdIdDivisa     = " & aSqlString(AsdIdDivisa) & ", " &
                                           "AsdImportDivisa = " & aSqlPunt(AsdImportDivisa) & ", " &
                                           "AsdAuxiliar     = " & aSqlPunt(AsdAuxiliar) & ", " &
                                           "AsdTipus        = " & aSqlString(AsdTipus) & ", " &
                                           "AsdVerificat    = " & aSqlBoolean(AsdVerificat) & ", " &
                                           "AsdComentari    = " & aSqlString(AsdComentari) &
                                " WHERE " & "AsdIdDet = " & aSqlPunt(AsdIdDet)
            ElseIf PreId <> "" And PrePParId = "" Then

                ' An empty PrePParId leaves the stored item column as it is, while PreId is still
                ' written.
                sql = "UPDATE AssentDet SET " &
                                           "AsdIdCap        = " & aSqlPunt(AsdIdCap) & ", " &
                                           "AsdLínia        = " & aSqlPunt(AsdLínia) & ", " &
                                           "AsdCompte       = " & aSqlString(AsdCompte) & ", " &
                                           "AsdCentreCost   = " & aSqlString(AsdCentreCost) & ", " &
                                           "PreId   = " & aSqlPunt(PreId) & ", " &
                                           "AsdDH           = " & aSqlString(AsdDH) & ", " &
                                           "AsdDescripció   = " & aSqlString(Left(AsdDescripció, 35)) & ", " &
                                           "AsdControl      = " & aSqlString(Left(AsdControl, 60)) & ", " &
                                           "AsdRefDocument    = " & aSqlString(Left(AsdRefDocument, 60)) & ", " &
                                           "AsdImport       = " & aSqlPunt(AsdImport) & ", " &
                                           "AsdIdDivisa     = " & aSqlString(AsdIdDivisa) & ", " &
                                           "AsdImportDivisa = " & aSqlPunt(AsdImportDivisa) & ", " &
                                           "AsdAuxiliar     = " & aSqlPunt(AsdAuxiliar) & ", " &
                                           "AsdTipus        = " & aSqlString(AsdTipus) & ", " &
                                           "AsdVerificat    = " & aSqlBoolean(AsdVerificat) & ", " &
                                           "AsdComentari    = " & aSqlString(AsdComentari) &
                                " WHERE " & "AsdIdDet = " & aSqlPunt(AsdIdDet)
            Else

                ' Reached whenever PreId is empty, so neither column changes, even if PrePParId
                ' has a value.
                sql = "UPDATE AssentDet SET " &
                                           "AsdIdCap        = " & aSqlPunt(AsdIdCap) & ", " &
                                           "AsdLínia        = " & aSqlPunt(AsdLínia) & ", " &
                                           "AsdCompte       = " & aSqlString(AsdCompte) & ", " &
                                           "AsdCentreCost   = " & aSqlString(AsdCentreCost) & ", " &
                                           "AsdDH           = " & aSqlString(AsdDH) & ", " &
                                           "AsdDescripció   = " & aSqlString(Left(AsdDescripció, 35)) & ", " &
                                           "AsdControl      = " & aSqlString(Left(AsdControl, 60)) & ", " &
                                           "AsdRefDocument    = " & aSqlString(Left(AsdRefDocument, 60)) & ", " &
                                           "AsdImport       = " & aSqlPunt(AsdImport) & ", " &
                                           "AsdIdDivisa     = " & aSqlString(AsdIdDivisa) & ", " &
                                           "AsdImportDivisa = " & aSqlPunt(AsdImportDivisa) & ", " &
                                           "AsdAuxiliar     = " & aSqlPunt(AsdAuxiliar) & ", " &
                                           "AsdTipus        = " & aSqlString(AsdTipus) & ", " &
                                           "AsdVerificat    = " & aSqlBoolean(AsdVerificat) & ", " &
                                           "AsdComentari    = " & aSqlString(AsdComentari) &
                                " WHERE " & "AsdIdDet = " & aSqlPunt(AsdIdDet)
            End If


            ' The given connection is used as is; otherwise one is opened and closed again below.
            If IsNothing(xConn) Then
                cn = New OleDbConnection(clsAssentCap.ClsComptabilitat.CadenaConnexió)
                cn.Open()
            Else
                cn = xConn
            End If

            Dim cm As New OleDbCommand(sql, cn)
            Dim fil As Long
            fil = cm.ExecuteNonQuery()
            ' The note is synchronised only when exactly one line row was updated.
            If fil = 1 Then

                Dim nReg As Double = 0
                Dim aNota As String = ""

                'nota
                AsdnNota = Trim(AsdnNota)

                sql = "Select AsdnIdDet From AssentDetNotes Where AsdnIdDet=" & AsdIdDet
                cm = New OleDbCommand(sql, cn)
                ' A nonzero result means a note row exists for this line. NullToZero turns the
                ' Nothing returned for no row into 0.
                nReg = NullToZero(cm.ExecuteScalar) ' Torna nothing si no n'hi ha

                ' Existing note: an empty text deletes the row, a different text updates it, and
                ' an equal text is left as is. No note row: a non-empty text creates one.
                If nReg <> 0 Then
                    If AsdnNota = "" Then
                        sql = "Delete From AssentDetNotes Where AsdnIdDet=" & AsdIdDet
                        cm = New OleDbCommand(sql, cn)
                        fil = cm.ExecuteNonQuery()
                    Else
                        sql = "Select AsdnNota From AssentDetNotes Where AsdnIdDet=" & AsdIdDet
                        cm = New OleDbCommand(sql, cn)
                        aNota = cm.ExecuteScalar & "" ' Torna nothing si no n'hi ha
                        If AsdnNota <> aNota Then
                            sql = "UPDATE AssentDetNotes SET AsdnNota = " & aSqlString(AsdnNota) & "WHERE " & "AsdnIdDet = " & aSqlPunt(AsdIdDet)
                            cm = New OleDbCommand(sql, cn)
                            fil = cm.ExecuteNonQuery()
                        Else
                        End If
                    End If
                Else
                    ' The connection already in use is passed, so CrearNota neither opens nor
                    ' closes another one.
                    If AsdnNota <> "" Then CrearNota(cn)
                End If
            Else
                ' Zero updated rows, for example when the id no longer exists, shows the id and
                ' line number and skips the note step.
                msgCorrecte = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar la línia d'assentament: {ES}No se ha podido guardar la linea de asiento: ", "", False) & "id." & AsdIdDet & "   lin." & AsdLínia
                MsgBox(msgCorrecte, vbExclamation)
            End If

            If IsNothing(xConn) Then
                cn.Close()
                cn.Dispose()
            End If

        Catch ex As Exception
            ' Exceptions from the note step, including those raised in CrearNota, are caught here
            ' too.
            MessageBox.Show("ERROR clsGwAssentDet.Desar " & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Desa el número de línia de l'assentament
    ''' </summary>
    ''' <param name="xAsdIdDet"></param>
    ''' <param name="xLinia"></param>
    ''' <param name="xConn"></param>
    ''' <returns></returns>
    Public Function DesarNumeroDeLinia(ByVal xAsdIdDet As Long, ByVal xLinia As Double, Optional ByVal xConn As OleDbConnection = Nothing) As Boolean

        ' Updates only the stored line number of the given id. The fields of this instance are not
        ' changed.
        DesarNumeroDeLinia = False

        If xAsdIdDet = 0 Then Exit Function
        Dim sql, msgCorrecte As String

        Dim cn As New OleDbConnection

        Try

            sql = "UPDATE AssentDet SET " &
                                       "AsdLínia = " & aSqlPunt(xLinia) &
            " WHERE " & "AsdIdDet = " & aSqlPunt(xAsdIdDet)

            If IsNothing(xConn) Then
                ' Unlike Desar, this uses the active company's connection string, not the header's
                ' accounting settings.
                cn = New OleDbConnection(modValteRen.LaActual.CadenaConnexió) 'Connexió a la mateixa BBDD que l'empresa activa
                cn.Open()
            Else
                cn = xConn
            End If
            Dim cm As New OleDbCommand(sql, cn)
            Dim fil As Long
            fil = cm.ExecuteNonQuery()
            ' Success means exactly one row was updated. Otherwise the result stays False after a
            ' warning.
            If fil = 1 Then
                DesarNumeroDeLinia = True
            Else
                msgCorrecte = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar la línia d'assentament: {ES}No se ha podido guardar la linea de asiento: ", "", False) & "id." & AsdIdDet
                MsgBox(msgCorrecte, vbExclamation)
            End If

            If IsNothing(xConn) Then
                cn.Close()
                cn.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAssentDet.DesarNumeroDeLinia " & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Desa l'estat de verificació de la línia de l'assentament
    ''' </summary>
    ''' <param name="xAsdIdDet"></param>
    ''' <param name="xAsdVerificat"></param>
    ''' <param name="xConn"></param>
    ''' <returns></returns>
    Public Function DesarVerificacio(ByVal xAsdIdDet As Long, ByVal xAsdVerificat As Boolean, Optional ByVal xConn As OleDbConnection = Nothing) As Boolean

        ' Writes only the verification flag of the given id and leaves the instance's AsdVerificat
        ' unchanged.
        DesarVerificacio = False

        If xAsdIdDet = 0 Then Exit Function
        Dim sql, msgCorrecte As String

        Dim cn As New OleDbConnection

        Try

            ' The Boolean is written through aSqlBoolean, like the other flag writes in this
            ' class.
            sql = "UPDATE AssentDet SET " &
                                       "AsdVerificat = " & aSqlBoolean(xAsdVerificat) &
            " WHERE " & "AsdIdDet = " & aSqlPunt(xAsdIdDet)

            If IsNothing(xConn) Then
                cn = New OleDbConnection(modValteRen.LaActual.CadenaConnexió) 'Connexió a la mateixa BBDD que l'empresa activa
                cn.Open()
            Else
                cn = xConn
            End If
            Dim cm As New OleDbCommand(sql, cn)
            Dim fil As Long
            fil = cm.ExecuteNonQuery()
            ' Returns True only when exactly one row changed.
            If fil = 1 Then
                DesarVerificacio = True
            Else
                msgCorrecte = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar la línia d'assentament: {ES}No se ha podido guardar la linea de asiento: ", "", False) & "id." & AsdIdDet
                MsgBox(msgCorrecte, vbExclamation)
            End If

            If IsNothing(xConn) Then
                cn.Close()
                cn.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAssentDet.DesarVerificacio " & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Desa la verificació a totes les línies amb el mateix compte
    ''' </summary>
    ''' <param name="xAsdCompte">número de compte</param>
    ''' <param name="xTipusSNI">S=verificar, N=no verificar, I=invertir</param>
    ''' <param name="xConn">connexió</param>
    ''' <returns></returns>
    Public Function DesarVerificacioTotElCompte(ByVal xAsdCompte As String, ByVal xTipusSNI As String, Optional ByVal xConn As OleDbConnection = Nothing) As Long

        ' Returns the number of lines updated, or 0 when the code is empty, the option is unknown,
        ' no line matches or an error occurs.
        DesarVerificacioTotElCompte = 0

        Dim sql, msgCorrecte As String


        Dim cn As New OleDbConnection

        Try


            ' The trimmed code is matched as a prefix, so "430" also covers every account
            ' beginning with 430, in all entries.
            xAsdCompte = Trim(xAsdCompte)
            Dim nLletres As Integer = Len(xAsdCompte)
            ' An empty code returns 0 without running any query.
            If nLletres = 0 Then
                'falta el número de compte
            Else
                Select Case xTipusSNI
                    Case "S"
                        ' The prefix length in the SQL is the length of the trimmed code, and only
                        ' lines whose first characters match exactly are updated.
                        sql = "UPDATE AssentDet SET " &
                              "AsdVerificat = " & aSqlBoolean(True) &
        " WHERE " & "left( AsdCompte," & nLletres & ") = " & aSqlString(xAsdCompte)
                    Case "N"
                        sql = "UPDATE AssentDet SET " &
                              "AsdVerificat = " & aSqlBoolean(False) &
        " WHERE " & "left( AsdCompte," & nLletres & ") = " & aSqlString(xAsdCompte)
                    Case "I"
                        ' "I" flips each matching line's own value, so lines that were true become
                        ' false and the reverse.
                        sql = "UPDATE AssentDet SET " &
                              "AsdVerificat = Not AsdVerificat" &
        " WHERE " & "left( AsdCompte," & nLletres & ") = " & aSqlString(xAsdCompte)
                    ' Any other option returns 0 without opening a connection.
                    Case Else
                        'no cal fer res
                        Exit Function
                End Select


                If IsNothing(xConn) Then
                    cn = New OleDbConnection(modValteRen.LaActual.CadenaConnexió) 'Connexió a la mateixa BBDD que l'empresa activa
                    cn.Open()
                Else
                    cn = xConn
                End If
                Dim cm As New OleDbCommand(sql, cn)
                Dim fil As Long
                fil = cm.ExecuteNonQuery()
                ' The result is the affected-row count. No matching line leaves 0 and shows a
                ' warning.
                If fil > 0 Then
                    DesarVerificacioTotElCompte = fil
                Else
                    msgCorrecte = Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("No s'ha pogut desar la verificació: {ES}No se ha podido guardar la verificación: ", "", False) & xAsdCompte
                    MsgBox(msgCorrecte, vbExclamation)
                End If

                If IsNothing(xConn) Then
                    cn.Close()
                    cn.Dispose()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAssentDet.DesarVerificacioTotElCompte " & fCR(1) & clsAssentCap.ClsComptabilitat.NomArxiu & fCR(2) & ex.Message)
        End Try

    End Function


End Class
