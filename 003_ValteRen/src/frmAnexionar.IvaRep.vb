' Copies the IvaRep rows of an annexed database into the current one, numbering them after the
' current highest IvRNúmero. zIvaRep opens the current database for writing and the annex through
' its read-only connection string. It reads the source rows: all of them, or only those whose
' AssentDet line has AsdAuxiliar above zero. Each row is inserted with a fresh number and with its
' link replaced by a value looked up in the annex AssentDet table. Progress is shown on
' ToolStripProcesEnCurs, failed inserts are gathered into one warning, and the row count is
' appended to mResumFinal; any exception shows its message and sets mProcedir to False.
Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    Private Sub zIvaRep()
        ' Counts rows whose INSERT ran without throwing; it is reported in the summary line at the
        ' end.
        Dim Nº As Long = 0
        ToolStripProcesEnCurs.Text = Trad(5600.004, "Iva Repercutit", False) & "..."
        StatusStrip1.Refresh()
        Dim ConnexióLocal As OleDb.OleDbConnection = Nothing
        Dim ConnexióAnexaLocal As OleDb.OleDbConnection = Nothing
        Try
            Dim IvRAsdIdDetLocal As Long
            Dim DrLocal As DataRow
            Dim SqlLocal As String
            Dim AdtLocal As OleDb.OleDbDataAdapter
            Dim DtLocal As DataTable
            Dim CmdLocal As OleDb.OleDbCommand
            Dim RegistresAfectats As Long
            Dim Lin As String = ""
            ' Collects the source numbers of rows whose INSERT did not affect exactly one record.
            Dim LinErr As String = ""
            ConnexióLocal = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexióLocal.Open()
            ' Both connections stay open for the whole loop, because each row needs a lookup in
            ' the annex and an insert in the current database.
            ConnexióAnexaLocal = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            ConnexióAnexaLocal.Open()

            ' With optTot checked, every source row is copied in number order. Otherwise the inner
            ' join keeps only rows whose linked AssentDet line has AsdAuxiliar above zero, so rows
            ' with no matching AssentDet line are dropped too.
            If optTot.Checked Then
                SqlLocal = "Select * From IvaRep Order by IvRNúmero"
            Else
                SqlLocal = "SELECT IvaRep.*, AssentDet.AsdAuxiliar FROM IvaRep INNER JOIN AssentDet ON IvaRep.IvRAsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"
            End If


            AdtLocal = New OleDb.OleDbDataAdapter(SqlLocal, ConnexióAnexaLocal)
            DtLocal = New DataTable()
            AdtLocal.Fill(DtLocal)
            If DtLocal.Rows.Count > 0 Then
                ' Numbering continues after the current database's highest IvRNúmero. If that
                ' table is empty, ExecuteScalar returns Nothing, which converts to 0, so the first
                ' copy gets 1. With a highest number of 250, the copies become 251, 252 and so on.
                SqlLocal = "Select TOP 1 IvRNúmero From IvaRep Order by IvRNúmero desc"
                CmdLocal = New OleDb.OleDbCommand(SqlLocal, ConnexióLocal)
                Dim iNom As Long = CmdLocal.ExecuteScalar
                For Each DrLocal In DtLocal.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.004, "Iva Repercutit", False) & "..." & DrLocal("IvRNúmero") & " " & DrLocal("IvRNom")
                    StatusStrip1.Refresh()
                    ' The counter advances for every source row before the insert, so a row whose
                    ' insert fails still uses up its number.
                    iNom = iNom + 1

                    ' The link is not copied as is: the annex AssentDet row's AsdAuxiliar is
                    ' written into IvRAsdIdDet instead. If no annex line matches with AsdAuxiliar
                    ' above zero, ExecuteScalar returns Nothing and the link becomes 0. A null or
                    ' zero source link is written as 0 directly.
                    If Not IsDBNull(DrLocal("IvRAsdIdDet")) AndAlso DrLocal("IvRAsdIdDet") <> 0 Then
                        SqlLocal = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=?"
                        CmdLocal = New OleDb.OleDbCommand(SqlLocal, ConnexióAnexaLocal)
                        CmdLocal.Parameters.AddWithValue("@AsdIdDet", DrLocal("IvRAsdIdDet"))
                        IvRAsdIdDetLocal = CmdLocal.ExecuteScalar()
                    Else
                        IvRAsdIdDetLocal = 0
                    End If


                    ' Values are written as SQL literals through the aSql helpers. Text fields get
                    ' & "" so that DBNull becomes an empty string, and IvRTiquetsN is written as
                    ' the literal Null when its source value is DBNull.
                    SqlLocal = "INSERT INTO IvaRep " &
                           "(IvRAsdIdDet, IvRNúmero, IvRNom, IvRNif, IvRSerieFactura, IvRDocument, IvRBase, IvRPercent, IvRResum, IvRBloquejat, IvRClaveOper, IvRDataOper, IvRTiquetsN, IvRTiquetsA, IvRTiquetsZ, IvRRecEquiv, IvRArrSit, IvRArrRefCad, IvRCobrData, IvRCobrMitjàCodi, IvRCobrMitjàDesc, IvRLiquidacióData, IvRDataExpedicióFactura, IvRPaís, IvRTipusIdentificació, IvRNoSubjecta, IvRExempta, IvRCausaExempció, IvRNoExemptaTipus, IvRTipusFactura, IvRRectTipus, IvRRectNumSerieFactura, IvRRectDataExpedFactura, IvRRectBaseRectificada, IvRRectQuotaRectificada, IvRRectQuotaRecarRectificada, IvRClauRègimEspecial," &
                            " IvRDescripcióOperació, IvRTipusOperació, IvRSiiTramesa) " &
                            "VALUES (" & IvRAsdIdDetLocal & ", " & iNom &
                                        ", " & aSqlString(DrLocal("IvRNom") & "", False) & ", " & aSqlString(DrLocal("IvRNif") & "", False) &
                                              ", " & aSqlString(DrLocal("IvRSerieFactura") & "", False) &
                               ", " & aSqlString(DrLocal("IvRDocument") & "", False) &
                               ", " & aSqlPunt(DrLocal("IvRBase")) &
                               ", " & aSqlPunt(DrLocal("IvRPercent")) &
                               ", " & aSqlString(DrLocal("IvRResum") & "", False) &
                               ", " & aSqlBoolean(DrLocal("IvRBloquejat")) &
                               ", " & aSqlString(DrLocal("IvRClaveOper") & "", False) &
                               ", " & aSqlDate(NullToDataBuida(DrLocal("IvRDataOper")), True) &
                               ", " & IIf(IsDBNull(DrLocal("IvRTiquetsN")), "Null", DrLocal("IvRTiquetsN")) &
                               ", " & aSqlString(DrLocal("IvRTiquetsA") & "", False) &
                               ", " & aSqlString(DrLocal("IvRTiquetsZ") & "", False) &
                               ", " & aSqlBoolean(DrLocal("IvRRecEquiv")) &
                               ", " & aSqlString(DrLocal("IvRArrSit") & "", False) &
                               ", " & aSqlString(DrLocal("IvRArrRefCad") & "", False) &
                               ", " & aSqlDate(NullToDataBuida(DrLocal("IvRCobrData")), True) &
                               ", " & aSqlString(DrLocal("IvRCobrMitjàCodi") & "", False) &
                               ", " & aSqlString(DrLocal("IvRCobrMitjàDesc") & "", False) &
                               ", " & aSqlDate(NullToDataBuida(DrLocal("IvRLiquidacióData")), True) &
                               ", " & aSqlDate(NullToDataBuida(DrLocal("IvRDataExpedicióFactura")), True) &
                               ", " & aSqlString(DrLocal("IvRPaís") & "", False) &
                               ", " & aSqlString(DrLocal("IvRTipusIdentificació") & "", False) &
                               ", " & aSqlBoolean(DrLocal("IvRNoSubjecta")) &
                               ", " & aSqlBoolean(DrLocal("IvRExempta")) &
                               ", " & aSqlString(DrLocal("IvRCausaExempció") & "", False) &
                               ", " & aSqlString(DrLocal("IvRNoExemptaTipus") & "", False) &
                               ", " & aSqlString(DrLocal("IvRTipusFactura") & "", False) &
                               ", " & aSqlString(DrLocal("IvRRectTipus") & "", False) &
                               ", " & aSqlString(DrLocal("IvRRectNumSerieFactura") & "", False) &
                               ", " & aSqlDate(NullToDataBuida(DrLocal("IvRRectDataExpedFactura")), True) &
                               ", " & aSqlPunt(DrLocal("IvRRectBaseRectificada")) &
                               ", " & aSqlPunt(DrLocal("IvRRectQuotaRectificada")) &
                               ", " & aSqlPunt(DrLocal("IvRRectQuotaRecarRectificada")) &
                               ", " & aSqlString(DrLocal("IvRClauRègimEspecial") & "", False) &
                               ", " & aSqlString(DrLocal("IvRDescripcióOperació") & "", False) &
                               ", " & aSqlString(DrLocal("IvRTipusOperació") & "", False) &
                               ", " & aSqlString(DrLocal("IvRSiiTramesa") & "", False) &
                               ")"
                    CmdLocal = New OleDb.OleDbCommand(SqlLocal, ConnexióLocal)
                    RegistresAfectats = CmdLocal.ExecuteNonQuery
                    ' The message uses the source IvRNúmero, not the new number, e.g. " *17 *42"
                    ' when rows 17 and 42 fail.
                    If RegistresAfectats <> 1 Then
                        LinErr = LinErr & " *" & DrLocal("IvRNúmero")
                    End If
                    Nº = Nº + 1
                Next
                ' All failures are reported in a single warning after the loop rather than one per
                ' row.
                If LinErr <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("Error creant IVA Rep. {ES}Error creando IVA Rep. ", "", False) & LinErr, MsgBoxStyle.Exclamation)
                End If
            End If
            DtLocal.Dispose()


            AdtLocal.Dispose()
            ConnexióLocal.Close()
            ConnexióLocal.Dispose()
            ConnexióAnexaLocal.Close()
            ConnexióAnexaLocal.Dispose()
            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' The count includes rows whose insert ran but affected other than one record.
            mResumFinal = mResumFinal & Trad(5600.004, "Iva Repercutit", False) & ": " & Nº & vbCrLf

        Catch ex As Exception
            ' The normal close path above is skipped on error, so the connections are disposed
            ' here. mProcedir is set to False to record that the copy failed.
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            If ConnexióLocal IsNot Nothing Then ConnexióLocal.Dispose()
            If ConnexióAnexaLocal IsNot Nothing Then ConnexióAnexaLocal.Dispose()
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try
    End Sub

End Class
