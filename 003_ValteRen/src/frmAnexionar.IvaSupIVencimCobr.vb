' Copies two kinds of records, supported VAT lines (IvaSup) and receivable maturities
' (VencimCobr), from the database reached through LaAnexa into the one reached through LaActual.
' Each routine opens a read-only connection to the source and a normal connection to the target,
' fills a DataTable with the source rows, and then issues one INSERT per row on the target
' connection. Each copied row's link to an AssentDet line is replaced by that line's AsdAuxiliar
' value in the source. Both routines report progress in ToolStripProcesEnCurs and append a count
' to mResumFinal. On an exception they set mProcedir to False.
Imports System.Data.OleDb
Imports System.Reflection

Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

#Region "Variables Locals"

#End Region

#Region "Iva Soportado"
    ''' <summary>
    ''' Copies IvaSup rows into the target, numbering them after the target's current highest
    ''' IvSNúmero so the copied lines follow the existing ones.
    ''' </summary>
    Private Sub zIvaSup()
        Dim LiniActual As Long
        Dim LiniAnexa As Long
        Dim IvSAnt As DataRow
        Dim wSQL As String
        Dim ComandIvaSup As OleDbCommand
        Dim TaulaPont300 As DataTable
        Dim AdaptadorPont300 As OleDbDataAdapter = Nothing
        Dim RecordsModificats As Long
        Dim OleDbConnection300 As OleDbConnection = Nothing
        Dim OleDbConnectionAnexa As OleDbConnection = Nothing
        ' Counts every row for which an insert was issued, including rows later listed in the
        ' error message, and is reported in mResumFinal.
        Dim LiniReplicades As Long = 0
        ToolStripProcesEnCurs.Text = Trad(5600.005, "Iva Suportat", False) & "..."
        StatusStrip1.Refresh()
        ' Collects " *" followed by the source IvSNúmero for each insert that did not affect
        ' exactly one row, so all failures are shown together after the loop.
        Dim mErrorAlServidor As String = ""   '04.10.2022

        Try
            '29/03/2019 per a que es puguin referenciar camps d'altres taules, s'ha canviat a OleDbConnection 
            OleDbConnection300 = New OleDbConnection(LaActual.CadenaConnexió)
            OleDbConnection300.Open()
            ' All reads use the read-only source connection, and all writes use the target
            ' connection opened just above.
            OleDbConnectionAnexa = New OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            OleDbConnectionAnexa.Open()

            ' With optTot checked every row is copied in IvSNúmero order. Otherwise the inner join
            ' keeps only rows whose AssentDet line exists and has AsdAuxiliar above zero, and no
            ' order is requested, so new numbers follow the order in which the source returns
            ' rows.
            If optTot.Checked Then
                wSQL = "Select * From IvaSup Order by IvSNúmero"
            Else
                wSQL = "SELECT IvaSup.*, AssentDet.AsdAuxiliar FROM IvaSup INNER JOIN AssentDet ON IvaSup.IvSAsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"
            End If


            'utilitzo adaptador per poder afagar el ID del servidor 
            AdaptadorPont300 = New OleDbDataAdapter(wSQL, OleDbConnectionAnexa)
            TaulaPont300 = New DataTable
            ' Fill opens no connection of its own here because the source connection is already
            ' open, and it loads the whole selection into memory before any insert runs.
            AdaptadorPont300.Fill(TaulaPont300)

            ' When the selection is empty, no number is read, no insert is issued and the summary
            ' records zero.
            If TaulaPont300.Rows.Count > 0 Then
                '26.02.2018
                wSQL = "Select TOP 1 IvSNúmero From IvaSup Order by IvSNúmero desc"
                ComandIvaSup = New OleDbCommand(wSQL, OleDbConnection300)
                ' An empty target table makes ExecuteScalar return Nothing, which becomes 0 in the
                ' Long, so the first copied line gets number 1.
                LiniActual = ComandIvaSup.ExecuteScalar

                ' The number is incremented before each insert. With a target maximum of 57, the
                ' first copied row gets 58 and the second gets 59, whatever their source numbers
                ' were.
                For Each IvSAnt In TaulaPont300.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.005, "Iva Suportat", False) & "..." & IvSAnt("IvSNúmero") & " " & IvSAnt("IvSNom")
                    ' Refresh repaints the status strip at once, because the loop runs on the
                    ' form's thread and would otherwise hide progress until it ends.
                    StatusStrip1.Refresh()
                    '26.02.2018
                    LiniActual = LiniActual + 1

                    ' A null or zero link skips the lookup and stores 0. The AndAlso keeps the
                    ' comparison from running on a DBNull value.
                    If Not IsDBNull(IvSAnt("IvSAsdIdDet")) AndAlso IvSAnt("IvSAsdIdDet") <> 0 Then
                        wSQL = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=" & IvSAnt("IvSAsdIdDet")
                        ComandIvaSup = New OleDbCommand(wSQL, OleDbConnectionAnexa)
                        ' When the AssentDet line is missing or its AsdAuxiliar is not above zero,
                        ' the query returns no row and the Nothing result becomes 0. For example,
                        ' a source row linked to detail 120 whose AsdAuxiliar is 45 is inserted
                        ' with IvSAsdIdDet 45.
                        LiniAnexa = ComandIvaSup.ExecuteScalar
                    Else
                        LiniAnexa = 0
                    End If

                    ' Text columns take the value & "" so DBNull becomes an empty string. Dates
                    ' pass through NullToDataBuida before aSqlDate, and numbers go through
                    ' aSqlPunt. IvSTiquetsN is written as the literal Null when it is DBNull and
                    ' as its raw value otherwise.
                    wSQL = "INSERT INTO IvaSup (IvSAsdIdDet, IvSNúmero, IvSNom, IvSNif, IvSDocument, " &
                            "IvSBase, IvSPercent, IvSResum, IvSBloquejat, IvSClaveOper, IvSDataOper, IvSTiquetsN, IvSTiquetsA, IvSTiquetsZ, IvSBensInver, " &
                            "IvSPagaData, IvSPagaMitjàCodi, IvSPagaMitjàDesc, IvSLiquidacióData, " &
                            "IvSDataExpedicióFactura, IvSDataRegistreComptable, IvSPaís, IvSTipusIdentificació, IvSInversióSubjectePassiu, " &
                            "IvSTipusFactura, IvSRectTipus, IvSRectNumSerieFactura, IvSRectDataExpedFactura, " &
                            "IvSRectBaseRectificada, IvSRectQuotaRectificada, IvSRectQuotaRecarRectificada, " &
                            "IvSClauRègimEspecial, IvSDescripcióOperació, IvSQuotaSuportada, IvSSiiTramesa) " &
                            "VALUES (" &
                            LiniAnexa & ", " &
                            LiniActual & ", " &
                            aSqlString(IvSAnt("IvSNom") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSNif") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSDocument") & "", False) & ", " &
                            aSqlPunt(IvSAnt("IvSBase")) & ", " &
                            aSqlPunt(IvSAnt("IvSPercent")) & ", " &
                            aSqlString(IvSAnt("IvSResum") & "", False) & ", " &
                            aSqlBoolean(IvSAnt("IvSBloquejat")) & ", " &
                            aSqlString(IvSAnt("IvSClaveOper") & "", False) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSDataOper")), True) & ", " &
                            If(IsDBNull(IvSAnt("IvSTiquetsN")), "Null", IvSAnt("IvSTiquetsN")) & ", " &
                            aSqlString(IvSAnt("IvSTiquetsA") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSTiquetsZ") & "", False) & ", " &
                            aSqlBoolean(IvSAnt("IvSBensInver")) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSPagaData")), True) & ", " &
                            aSqlString(IvSAnt("IvSPagaMitjàCodi") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSPagaMitjàDesc") & "", False) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSLiquidacióData")), True) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSDataExpedicióFactura")), True) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSDataRegistreComptable")), True) & ", " &
                            aSqlString(IvSAnt("IvSPaís") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSTipusIdentificació") & "", False) & ", " &
                            aSqlBoolean(IvSAnt("IvSInversióSubjectePassiu")) & ", " &
                            aSqlString(IvSAnt("IvSTipusFactura") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSRectTipus") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSRectNumSerieFactura") & "", False) & ", " &
                            aSqlDate(NullToDataBuida(IvSAnt("IvSRectDataExpedFactura")), True) & ", " &
                            aSqlPunt(IvSAnt("IvSRectBaseRectificada")) & ", " &
                            aSqlPunt(IvSAnt("IvSRectQuotaRectificada")) & ", " &
                            aSqlPunt(IvSAnt("IvSRectQuotaRecarRectificada")) & ", " &
                            aSqlString(IvSAnt("IvSClauRègimEspecial") & "", False) & ", " &
                            aSqlString(IvSAnt("IvSDescripcióOperació") & "", False) & ", " &
                            aSqlPunt(IvSAnt("IvSQuotaSuportada")) & ", " &
                            aSqlString(IvSAnt("IvSSiiTramesa") & "", False) & ")"

                    ComandIvaSup = New OleDbCommand(wSQL, OleDbConnection300)
                    RecordsModificats = ComandIvaSup.ExecuteNonQuery
                    ' Any count other than one is recorded against the source number rather than
                    ' the new one, and the loop carries on with the next row.
                    If RecordsModificats <> 1 Then
                        mErrorAlServidor = mErrorAlServidor & " *" & IvSAnt("IvSNúmero")
                    End If
                    LiniReplicades = LiniReplicades + 1
                Next
                ' One message lists every failed row after the loop, instead of one box per row.
                If mErrorAlServidor <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant IVA Sup. {ES}Error creando IVA Sup. ", "", False) & mErrorAlServidor, MsgBoxStyle.Exclamation)
                End If
            End If
            ' Reached only when no exception occurred. The catch block below disposes the adapter
            ' and connections itself.
            TaulaPont300.Dispose()
            AdaptadorPont300.Dispose()
            OleDbConnection300.Close()
            OleDbConnection300.Dispose()
            OleDbConnectionAnexa.Close()
            OleDbConnectionAnexa.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' The summary line is added only on success, so a failed run leaves no count for this
            ' step in mResumFinal.
            mResumFinal = mResumFinal & Trad(5600.005, "Iva Suportat", False) & ": " & LiniReplicades & vbCrLf
        Catch ex As Exception
            ' Rows inserted before the exception stay in the target, because the inserts are not
            ' wrapped in a transaction.
            If AdaptadorPont300 IsNot Nothing Then AdaptadorPont300.Dispose()
            If OleDbConnection300 IsNot Nothing Then OleDbConnection300.Dispose()
            If OleDbConnectionAnexa IsNot Nothing Then OleDbConnectionAnexa.Dispose()
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            ' Clearing mProcedir leaves the failure recorded in the form's shared state after the
            ' message box has been shown.
            mProcedir = False
        End Try

    End Sub
#End Region

#Region "Efectes a Cobrar"
    ''' <summary>
    ''' Copies VencimCobr rows from the source into the target, relinking each one to the
    ''' AsdAuxiliar of its AssentDet line in the same way as the IvaSup copy. Here no number is
    ''' recalculated.
    ''' </summary>
    Private Sub zVencimCobr()
        Dim LiniAnexa As Long
        Dim VenCobAnt As DataRow
        Dim wSQL As String
        Dim ComandVenCob As OleDbCommand
        Dim TaulaPont300 As DataTable
        Dim AdaptadorPont300 As OleDbDataAdapter = Nothing
        Dim RecordsModificats As Long
        Dim OleDbConnection300 As OleDbConnection = Nothing
        Dim OleDbConnectionAnexa As OleDbConnection = Nothing
        Dim LiniReplicades As Long = 0
        ToolStripProcesEnCurs.Text = Trad(5600.006, "Efectes a Cobrar", False) & "..."
        StatusStrip1.Refresh()
        Dim mErrorAlServidor As String = ""   '04.10.2022

        Try
            OleDbConnection300 = New OleDbConnection(LaActual.CadenaConnexió)
            OleDbConnection300.Open()
            OleDbConnectionAnexa = New OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            OleDbConnectionAnexa.Open()

            ' As for IvaSup, the filtered query keeps only rows joined to an AssentDet line whose
            ' AsdAuxiliar is above zero, and it requests no ordering.
            If optTot.Checked Then
                wSQL = "Select * From VencimCobr Order by VenCobId"
            Else
                wSQL = "SELECT VencimCobr.*, AssentDet.AsdAuxiliar FROM VencimCobr INNER JOIN AssentDet ON VencimCobr.VenCobAsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"
            End If

            'utilitzo adaptador per poder afagar el ID del servidor 
            AdaptadorPont300 = New OleDbDataAdapter(wSQL, OleDbConnectionAnexa)
            TaulaPont300 = New DataTable
            AdaptadorPont300.Fill(TaulaPont300)

            If TaulaPont300.Rows.Count > 0 Then
                ' Rows are processed in the order held by the DataTable, and the status text shows
                ' the source VenCobId and VenCobData of the row being copied.
                For Each VenCobAnt In TaulaPont300.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.006, "Efectes a Cobrar", False) & "..." & VenCobAnt("VenCobId") & " " & VenCobAnt("VenCobData")
                    StatusStrip1.Refresh()

                    ' A null or zero VenCobAsdIdDet stores 0 without querying. A lookup that finds
                    ' no row with AsdAuxiliar above zero also yields 0.
                    If Not IsDBNull(VenCobAnt("VenCobAsdIdDet")) AndAlso VenCobAnt("VenCobAsdIdDet") <> 0 Then
                        wSQL = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=" & VenCobAnt("VenCobAsdIdDet")
                        ComandVenCob = New OleDbCommand(wSQL, OleDbConnectionAnexa)
                        LiniAnexa = ComandVenCob.ExecuteScalar
                    Else
                        LiniAnexa = 0
                    End If

                    ' VenCobId is not in the column list, so the source id is not carried over and
                    ' appears only in the error list. Null dates, texts and amounts are handled as
                    ' in the IvaSup insert.
                    wSQL = "INSERT INTO VencimCobr " &
                            "(VenCobAsdIdDet, " &
                            "VenCobData, VenCobVenciment, " &
                            "VenCobClient, VenCobBanc, " &
                            "VenCobImport, VenCobDivisa, VenCobImportDivisa, " &
                            "VenCobControl, " &
                            "VenCobSituació, VenCobDataSituació, VenCobObservacions" &
                            ") VALUES (" &
                            LiniAnexa & ", " &
                            aSqlDate(NullToDataBuida(VenCobAnt("VenCobData")), True) & ", " &
                            aSqlDate(NullToDataBuida(VenCobAnt("VenCobVenciment")), True) & ", " &
                            aSqlString(VenCobAnt("VenCobClient") & "", False) & ", " &
                            aSqlString(VenCobAnt("VenCobBanc") & "", False) & ", " &
                            aSqlPunt(VenCobAnt("VenCobImport")) & ", " &
                            aSqlString(VenCobAnt("VenCobDivisa") & "", False) & ", " &
                            aSqlPunt(VenCobAnt("VenCobImportDivisa")) & ", " &
                            aSqlString(VenCobAnt("VenCobControl") & "", False) & ", " &
                            aSqlString(VenCobAnt("VenCobSituació") & "", False) & ", " &
                            aSqlDate(NullToDataBuida(VenCobAnt("VenCobDataSituació")), True) & ", " &
                            aSqlString(VenCobAnt("VenCobObservacions") & "", False) & ")"


                    ComandVenCob = New OleDbCommand(wSQL, OleDbConnection300)
                    RecordsModificats = ComandVenCob.ExecuteNonQuery
                    ' The failure list identifies rows by source VenCobId, since the target row's
                    ' id is never read back.
                    If RecordsModificats <> 1 Then
                        mErrorAlServidor = mErrorAlServidor & " *" & VenCobAnt("VenCobId")
                    End If
                    ' The count includes rows whose insert reported a count other than one.
                    LiniReplicades = LiniReplicades + 1
                Next
                If mErrorAlServidor <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant efectes a cobrar {ES}Error creando efectos a cobrar ", "", False) & mErrorAlServidor, MsgBoxStyle.Exclamation)
                End If
            End If
            ' As in zIvaSup, the disposal is done here only on the success path. The catch block
            ' handles it otherwise.
            TaulaPont300.Dispose()
            AdaptadorPont300.Dispose()
            OleDbConnection300.Close()
            OleDbConnection300.Dispose()
            OleDbConnectionAnexa.Close()
            OleDbConnectionAnexa.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' Appended only after a run without exceptions, giving one summary line per step.
            mResumFinal = mResumFinal & Trad(5600.006, "Efectes a Cobrar", False) & ": " & LiniReplicades & vbCrLf
        Catch ex As Exception
            If AdaptadorPont300 IsNot Nothing Then AdaptadorPont300.Dispose()
            If OleDbConnection300 IsNot Nothing Then OleDbConnection300.Dispose()
            If OleDbConnectionAnexa IsNot Nothing Then OleDbConnectionAnexa.Dispose()
            ' The message names the form and this method, taken through reflection, ahead of the
            ' exception text.
            MsgBox(Me.Name & " " & MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try

    End Sub
#End Region

End Class
