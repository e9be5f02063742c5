' Copies accounting entries (AssentCap headers with their AssentDet lines) and cost centres from
' the database behind LaAnexa into the one behind LaActual. zAssent walks the source diaries and
' headers, renumbers each copied header after the highest AscNúmero already in the destination,
' inserts its lines, and writes each new line's AsdIdDet back into the source line's AsdAuxiliar
' so source and copy can be matched. zCentres inserts only the cost-centre codes the destination
' lacks. Both show progress in ToolStripProcesEnCurs, collect failing codes in TMsg for a warning
' box, append counts to mResumFinal, and on an exception show the message and set mProcedir to
' False.
Imports System.Data.OleDb
Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected entries diary by diary: it clears the source marks, lists the diaries,
    ''' picks the headers of each one by the chosen option, inserts header then lines into the
    ''' destination, and marks every copied source line.
    ''' </summary>
    Private Sub zAssent()
        ' Running entry number in the destination, seeded from the highest existing AscNúmero and
        ' raised by one per copied header.
        Dim DaAAssComp As Double
        Dim TipusDocumentB As String
        Dim XestióB As String
        Dim CentreCostB As String
        Dim DivisaB As String
        Dim ImportDivisaB As Double
        ' Used here as a flag that the line's account is marked ComCostos in the destination,
        ' which decides whether a cost centre is kept.
        Dim IVAInclòs As Boolean
        ' AscIdCap of the header just inserted in the destination, used as AsdIdCap for its lines.
        Dim Ids As Integer
        Dim r As Integer
        Dim NDiaris As Integer = 0
        ' Counters for the final summary; they count insert attempts, including ones that failed.
        Dim NAssents As Long, NLínies As Long
        Dim actual1 As OleDbConnection = Nothing, anexa3 As OleDbConnection = Nothing
        Dim cB As OleDbCommand
        Dim drB As OleDbDataReader = Nothing
        Dim adB As OleDbDataAdapter
        Dim dtB As DataTable
        Dim adDet As OleDbDataAdapter
        Dim dtDet As DataTable
        Dim drB2 As OleDbDataReader = Nothing
        Dim SSQL As String
        Dim TMsg As String
        Dim TNif As String
        Dim drNClaus As Object
        Dim drA As Object

        'Per al recompte de registres I missatge de controls
        TMsg = ""
        NAssents = 0
        NLínies = 0

        Try
            '************************************************
            'Connexió
            actual1 = New OleDbConnection(LaActual.CadenaConnexió)
            ' actual1 is the destination; anexa3 uses the full connection string, not the
            ' read-only one, because AsdAuxiliar is updated in the source.
            actual1.Open()
            anexa3 = New OleDbConnection(LaAnexa.CadenaConnexió)
            anexa3.Open()
            ToolStripProcesEnCurs.Text = Trad(5600.001, "Assentaments") & "..."
            StatusStrip1.Refresh()
            Me.Cursor = Cursors.WaitCursor

            '*************************************
            'MARCAR TOTS ELS ASSENTS AMB Auxiliar = 0
            '***************
            'Desmarquem tots els assentaments
            SSQL = "Update AssentDet Set AsdAuxiliar=0"
            ' Clearing every source line first means only lines copied in this run end up with a
            ' non-zero AsdAuxiliar.
            cB = New OleDbCommand(SSQL, anexa3)
            r = cB.ExecuteNonQuery()
            '*************************************

            '*************************************
            '******DIARIS A TRACTAR
            SSQL = "SELECT AscDiari&'' as pAscDiari FROM AssentCap GROUP BY AscDiari & ''"

            ' By default every distinct AscDiari is taken; the & '' turns a Null diary into an
            ' empty string so headers without a diary form one group.
            If LaAnexa.OpcióMultiDiari Then
                If optTot.Checked = False Then
                    ' When not copying everything, only the diary whose code is the trimmed first
                    ' two characters of comboDiarisOrigen is used, e.g. "01 General" gives "01".
                    SSQL = "SELECT AscDiari&'' as pAscDiari FROM AssentCap where AscDiari=" & aSqlString(Trim(Microsoft.VisualBasic.Left(comboDiarisOrigen.Text, 2)) & "", False) & " GROUP BY AscDiari & ''"
                End If
            End If
            cB = New OleDbCommand(SSQL, anexa3)
            drB = cB.ExecuteReader()

            'Par a la barra de progrés
            cB = New OleDbCommand(SSQL, anexa3)
            drB2 = cB.ExecuteReader()

            ' With no diaries nothing is copied, but the connections are still closed and zero
            ' counts are added to the summary.
            If drB.HasRows Then
                'Comptador de registres
                While drB2.Read
                    NDiaris = NDiaris + 1
                End While

                While drB.Read()
                    '******Consulta d'assentaments
                    '***************
                    SSQL = "Select * From AssentCap "
                    ' optTot copies every header of the diary; otherwise optData takes dates from
                    ' txtdata0 to txtdata1 inclusive, and the remaining option takes numbers from
                    ' txtNum0 to txtNum1 inclusive.
                    If optTot.Checked Then
                        If LaAnexa.OpcióMultiDiari Then
                            SSQL = SSQL & "Where AscDiari & '' = " & aSqlString(drB(0) & "", False)
                            ' Under optTot the destination diary follows the source diary when the
                            ' destination is multi-diary, and is empty otherwise.
                            If LaActual.OpcióMultiDiari Then
                                LaActual.DiariActiuId = drB(0)
                            Else
                                LaActual.DiariActiuId = ""
                            End If
                        End If
                    Else
                        If optData.Checked Then
                            ' Dates are written as MM/dd/yyyy between # signs for the Access date
                            ' literal; CDate or CLng throwing on bad text ends in the Catch.
                            SSQL = SSQL & "Where AscData >= #" & Format(CDate(txtdata0.Text), "MM/dd/yyyy") & "# And AscData <= #" & Format(CDate(txtdata1.Text), "MM/dd/yyyy") & "#"
                        Else
                            SSQL = SSQL & "Where AscNúmero >= " & CLng(txtNum0.Text) & " And AscNúmero <= " & CLng(txtNum1.Text)
                        End If
                        If LaAnexa.OpcióMultiDiari Then
                            SSQL = SSQL & " And AscDiari & '' = " & aSqlString(drB(0) & "", False)
                            ' With a range option every source diary goes to the single diary
                            ' picked in ComboDiarisDesti (first two characters, trimmed).
                            LaActual.DiariActiuId = Trim(Microsoft.VisualBasic.Left(ComboDiarisDesti.Text, 2)) & ""
                        End If
                    End If
                    ' Ordering by AscNúmero makes the new numbers follow the source order.
                    SSQL = SSQL & " Order by AscNúmero"
                    adB = New OleDbDataAdapter(SSQL, anexa3)
                    dtB = New DataTable()
                    adB.Fill(dtB)
                    If dtB.Rows.Count > 0 Then
                        '******Numerador d'assenteaments
                        '***************
                        'Pel primer NUMERO D'ASSENTAMENT del EXERCICI AÑADIDOR
                        SSQL = "Select TOP 1 AscNúmero From AssentCap"
                        If LaActual.OpcióMultiDiari Then
                            SSQL = SSQL & " Where AscDiari & '' = " & aSqlString(LaActual.DiariActiuId & "", False)
                        End If
                        SSQL = SSQL & " Order by AscNúmero Desc"
                        cB = New OleDbCommand(SSQL, actual1)
                        DaAAssComp = cB.ExecuteScalar()
                        ' TNif is the diary code written into AscDiari of every copied header; it
                        ' stays empty when the destination is not multi-diary.
                        TNif = ""
                        If LaActual.OpcióMultiDiari Then
                            TNif = LaActual.DiariActiuId & ""
                        End If

                        For Each drNClaus In dtB.Rows
                            ToolStripProcesEnCurs.Text = Trad(5600.001, "Assentaments") & "..." & drB(0) & " " & drNClaus("AscNúmero")
                            StatusStrip1.Refresh()
                            '******Numerador d'assentaments
                            DaAAssComp = DaAAssComp + 1
                            '******Grabar el registre a l'Assent actual
                            '***************
                            SSQL = "INSERT INTO AssentCap (AscNúmero, AscData, AscTipus, AscDescripció, AscDiari) VALUES (" & DaAAssComp & ", " & aSqlDate(NullToDataBuida(drNClaus("AscData")), True) & ", " & aSqlString(drNClaus("AscTipus") & "", False) & ", " & aSqlString(drNClaus("AscDescripció") & "", False) & ", " & aSqlString(TNif, False) & ")"
                            ' The header keeps its date, type and description; only the number and
                            ' the diary change.
                            cB = New OleDbCommand(SSQL, actual1)
                            r = cB.ExecuteNonQuery()
                            ' A failed insert is noted with the source number after an asterisk,
                            ' for the warning shown once per diary.
                            If r <> 1 Then TMsg = TMsg & " *" & drNClaus("AscNúmero")
                            NAssents = NAssents + 1
                            '******Clau primaria
                            '***************
                            SSQL = "Select Top 1 AscIdCap from AssentCap order by AscIdCap Desc"
                            cB = New OleDbCommand(SSQL, actual1)
                            Ids = cB.ExecuteScalar
                            '******Consulta de detalls
                            '***************
                            SSQL = "Select * From AssentDet Where AsdIdCap = " & drNClaus("AscIdCap") & " Order by AsdLínia"
                            adDet = New OleDbDataAdapter(SSQL, anexa3)
                            dtDet = New DataTable()
                            adDet.Fill(dtDet)
                            If dtDet.Rows.Count > 0 Then
                                For Each drA In dtDet.Rows
                                    'Per a la barra de progrés
                                    ToolStripProcesEnCurs.Text = Trad("Assentaments Det {ES} Asientos Det ", "") & "..." & drA("AsdIdCap") & " / " & drA("AsdLínia")
                                    StatusStrip1.Refresh()

                                    '******Obtenció de comptes
                                    '*********Compte de relació a grabar
                                    IVAInclòs = False
                                    ' The account is checked first by its prefix of Nivells(0)
                                    ' characters, then in full if longer; e.g. with Nivells(0) =
                                    ' 3, "6290001" checks "629" and then "6290001". A missing
                                    ' account gives Nothing, which CInt turns into 0.
                                    If LaActual.OpcióCostos Then
                                        SSQL = "Select ComCodi From Comptes Where ComCostos and ComCodi =" & aSqlString(Microsoft.VisualBasic.Left(drA("AsdCompte"), LaActual.Nivells(0)), False)
                                        cB = New OleDbCommand(SSQL, actual1)
                                        r = CInt(cB.ExecuteScalar)
                                        If r > 0 Then IVAInclòs = True
                                        If Not IVAInclòs Then
                                            If Len(drA("AsdCompte") & "") > LaActual.Nivells(0) Then
                                                SSQL = "Select ComCodi From Comptes Where ComCostos and ComCodi =" & aSqlString(drA("AsdCompte"), False)
                                                cB = New OleDbCommand(SSQL, actual1)
                                                r = CInt(cB.ExecuteScalar)
                                                If r > 0 Then IVAInclòs = True
                                            End If
                                        End If
                                    End If
                                    ' The line type is copied only when the destination has the
                                    ' matching module on, otherwise it is left empty: V/P need
                                    ' OpcióVencimCobr, W/Q OpcióVencimPaga, R/S/X/Y OpcióIva, I
                                    ' OpcióIrpf and D OpcióDona182. E.g. "r" becomes "R" and is
                                    ' kept only with OpcióIva.
                                    TipusDocumentB = UCase(drA("AsdTipus") & "")

                                    XestióB = ""
                                    If (TipusDocumentB = "V" Or TipusDocumentB = "P") And LaActual.OpcióVencimCobr = True Then XestióB = TipusDocumentB
                                    If (TipusDocumentB = "W" Or TipusDocumentB = "Q") And LaActual.OpcióVencimPaga = True Then XestióB = TipusDocumentB
                                    If (TipusDocumentB = "R" Or TipusDocumentB = "S") And LaActual.OpcióIva = True Then XestióB = TipusDocumentB
                                    If (TipusDocumentB = "X" Or TipusDocumentB = "Y") And LaActual.OpcióIva = True Then XestióB = TipusDocumentB
                                    If TipusDocumentB = "I" And LaActual.OpcióIrpf = True Then XestióB = TipusDocumentB
                                    If TipusDocumentB = "D" And LaActual.OpcióDona182 = True Then XestióB = TipusDocumentB

                                    ' A cost-flagged account keeps the source centre, or gets
                                    ' mCentrePredeterminat when the source has none; other
                                    ' accounts get an empty centre.
                                    CentreCostB = ""
                                    If IVAInclòs = True Then
                                        If Len(drA("AsdCentreCost")) > 0 Then
                                            CentreCostB = drA("AsdCentreCost")
                                        Else
                                            CentreCostB = mCentrePredeterminat
                                        End If
                                    End If
                                    DivisaB = ""
                                    ImportDivisaB = 0.0
                                    ' Currency data is carried only when the destination uses
                                    ' currencies; a Null currency amount is written as 0.
                                    If LaActual.OpcióDivisa Then
                                        DivisaB = drA("AsdIdDivisa") & ""
                                        If Not IsDBNull(drA("AsdImportDivisa")) Then ImportDivisaB = drA("AsdImportDivisa")
                                    End If
                                    '******Insertar registre d'Assentament
                                    '***************Insertar registre
                                    SSQL = "INSERT INTO AssentDet " & _
                                        "(AsdIdCap, AsdLínia, AsdCompte, AsdCentreCost, AsdDH, AsdDescripció, AsdControl, AsdImport, " & _
                                        "AsdIdDivisa, AsdImportDivisa, AsdAuxiliar, AsdTipus) " & _
                                        "VALUES (" & Ids & ", " & _
                                        drA("AsdLínia") & ", " & _
                                        aSqlString(drA("AsdCompte") & "", False) & ", " & _
                                        aSqlString(CentreCostB, False) & ", " & _
                                        aSqlString(drA("AsdDH") & "", False) & ", " & _
                                         aSqlString(drA("AsdDescripció"), False) & ", " & _
                                        aSqlString(drA("AsdControl") & "", False) & ", " & _
                                        aSqlPunt(drA("AsdImport")) & ", " & _
                                        aSqlString(DivisaB, False) & ", " & _
                                        aSqlPunt(ImportDivisaB) & ", 0, " & _
                                        aSqlString(XestióB, False) & ")"
                                    ' The copy is inserted with AsdAuxiliar 0, under the new
                                    ' header Ids, with amounts formatted by aSqlPunt.
                                    cB = New OleDbCommand(SSQL, actual1)
                                    r = cB.ExecuteNonQuery()
                                    If r <> 1 Then TMsg = TMsg & " *" & drNClaus("AscNúmero")
                                    NLínies = NLínies + 1
                                    'Marquem l'assentament A0
                                    SSQL = "Select Top 1 AsdIdDet from AssentDet order by AsdIdDet Desc"
                                    cB = New OleDbCommand(SSQL, actual1)
                                    r = cB.ExecuteScalar()
                                    SSQL = "Update AssentDet set AsdAuxiliar=" & r & " where AsdIdDet=" & drA("AsdIdDet")
                                    cB = New OleDbCommand(SSQL, anexa3)
                                    r = cB.ExecuteNonQuery()
                                Next
                            End If
                            ' Detail tables are released per header, since a new one is filled for
                            ' each.
                            dtDet.Dispose()
                            adDet.Dispose()
                        Next
                        ' One warning per diary lists the source numbers that failed; TMsg is then
                        ' reset for the next diary.
                        If TMsg <> "" Then MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant assentaments {ES}Error creando asientos ", "") & TMsg, MsgBoxStyle.Exclamation)
                        TMsg = ""
                    End If
                    dtB.Dispose()
                    adB.Dispose()
                End While
            End If
            actual1.Close()
            actual1.Dispose()
            anexa3.Close()
            anexa3.Dispose()
            drB.Close()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()

            ' Adds entry and line counts to the summary shared with the other copy steps.
            mResumFinal = mResumFinal & Trad(5600.001, "Assentaments") & ": " & NAssents & vbCrLf
            mResumFinal = mResumFinal & Trad(1310.013, "Línies d'assentament") & ": " & NLínies & vbCrLf

        Catch ex As Exception
            ' The message names the form and method; mProcedir is cleared and the readers and
            ' connections opened so far are released.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            mProcedir = False
            Me.Cursor = Cursors.Default
            If drB2 IsNot Nothing Then drB2.Close()
            If drB IsNot Nothing Then drB.Close()
            If actual1 IsNot Nothing Then actual1.Dispose()
            If anexa3 IsNot Nothing Then anexa3.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies cost centres whose code is not yet in the destination; existing codes and their
    ''' descriptions are left as they are.
    ''' </summary>
    Private Sub zCentres()
        Dim r As Long = 0
        Dim drA As DataRow
        Dim SSQL As String
        Dim adB1 As OleDbDataAdapter
        Dim dtB1 As DataTable
        Dim Resultat As Long
        Dim actual As OleDbConnection = Nothing
        Dim anexa3 As OleDbConnection = Nothing
        Dim cB1 As OleDbCommand
        Dim TMsg As String = ""
        Dim CenDesc As String = ""

        ToolStripProcesEnCurs.Text = Trad(5600.002, "Centres de Cost") & "..."
        StatusStrip1.Refresh()

        Try
            '************************************************
            'Connexió
            actual = New OleDbConnection(LaActual.CadenaConnexió)
            actual.Open()
            ' The source is only read here, so the read-only connection string is enough.
            anexa3 = New OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            anexa3.Open()
            '************************************************
            SSQL = "Select * From Centres Order by CenCodi"
            adB1 = New OleDbDataAdapter(SSQL, anexa3)
            dtB1 = New DataTable()
            adB1.Fill(dtB1)
            If dtB1.Rows.Count > 0 Then
                For Each drA In dtB1.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.002, "Centres de Cost") & "..." & drA("CenCodi")
                    StatusStrip1.Refresh()
                    'Si no resulta ja existent...
                    SSQL = "select CenCodi FROM Centres where CenCodi =" & aSqlString(drA("CenCodi"), False)
                    cB1 = New OleDbCommand(SSQL, actual)
                    CenDesc = cB1.ExecuteScalar
                    If CenDesc = "" Then
                        SSQL = "INSERT INTO Centres (CenCodi, CenDescripció) VALUES (" & aSqlString(drA("CenCodi"), False) & ", " & aSqlString(drA("CenDescripció") & "", False) & ")"
                        cB1 = New OleDbCommand(SSQL, actual)
                        Resultat = cB1.ExecuteNonQuery()
                        ' Codes whose insert did not affect exactly one row are listed after an
                        ' asterisk; r still counts the attempt.
                        If Resultat <> 1 Then TMsg = TMsg & " *" & drA("CenCodi")
                        r = r + 1
                    End If
                Next
                ' The warning is shown once, after all centres have been tried.
                If TMsg <> "" Then MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant centres {ES}Error creando centros ", "") & TMsg, MsgBoxStyle.Exclamation)
            End If
            dtB1.Dispose()
            adB1.Dispose()
            actual.Close()
            actual.Dispose()
            anexa3.Close()
            anexa3.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()

            ' Adds the number of centres inserted to the summary.
            mResumFinal = mResumFinal & Trad(5600.002, "Centres de Cost") & ": " & r & vbCrLf

        Catch ex As Exception
            ' On any error the message names the form and method, mProcedir is cleared and both
            ' connections are released.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            mProcedir = False
            If actual IsNot Nothing Then actual.Dispose()
            If anexa3 IsNot Nothing Then anexa3.Dispose()
        End Try
    End Sub
End Class
