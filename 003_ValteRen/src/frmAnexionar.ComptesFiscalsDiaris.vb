' Copies accounts, fiscal data records and journals from an annexed database into the current one,
' with one method per category. Each method opens a writable connection to the current database
' and a read-only one to the annexed database, and loads the whole source table into memory. It
' then looks up each source key in the target and inserts the row only when the key is missing, so
' existing target rows are never updated. Insert failures are collected and shown once at the end,
' and a count line is appended to the shared mResumFinal summary. On any exception the method
' closes its connections, shows the error and clears mProcedir.
Option Explicit On

Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

    'Anexar comptes
    Private Sub zComptes()
        ' Counts rows for which an INSERT was run. It is incremented outside the success check, so
        ' inserts that did not affect exactly one row are counted too.
        Dim mComptador As Long = 0
        Dim mDrFill As DataRow
        Dim mCadSQL As String
        Dim mDaFill As OleDbDataAdapter
        Dim mDsFill As DataTable
        Dim mReturn As Long
        Dim mOleConn As OleDb.OleDbConnection
        Dim mOleConnAl As OleDb.OleDbConnection
        Dim mOleCmd As OleDbCommand
        ' Collects " *key" for each failed insert. For example, failures on keys 430 and 572 leave
        ' " *430 *572".
        Dim mErroresGraves As String = ""
        ' Holds the ExecuteScalar result of the existence check. When no row matches, the result
        ' is Nothing, which VB compares as equal to "".
        Dim mPendent As String = ""

        ' The status bar is refreshed at once because the whole copy runs on the UI thread and
        ' would not otherwise repaint.
        ToolStripProcesEnCurs.Text = Trad(5600.003, "Comptes", False) & "..." : StatusStrip1.Refresh()
        Try
            'Obro les connexions
            mOleConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mOleConn.Open()
            mOleConnAl = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            mOleConnAl.Open()
            'Llegeixo de la Base de Dades
            mCadSQL = "Select * From Comptes Order by ComCodi"
            ' The entire source table is filled into memory first, so the source connection serves
            ' only this single read.
            mDaFill = New OleDb.OleDbDataAdapter(mCadSQL, mOleConnAl)
            mDsFill = New DataTable
            mDaFill.Fill(mDsFill)
            'Actualitzo la Base de Dades
            If mDsFill.Rows.Count > 0 Then
                For Each mDrFill In mDsFill.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.003, "Comptes", False) & "..." & mDrFill("ComCodi") : StatusStrip1.Refresh()
                    'Faig les comprovacions previes
                    'Si existeix el compte 
                    mCadSQL = "select ComCodi FROM Comptes where ComCodi =" & aSqlString(mDrFill("ComCodi"), False)
                    mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                    mPendent = mOleCmd.ExecuteScalar
                    ' The row is inserted only when the lookup found nothing. Rows that already
                    ' exist are not counted in mComptador.
                    If mPendent = "" Then
                        'no existeix, faig la sentència INSERT INTO
                        mCadSQL = "INSERT INTO Comptes (ComCodi, ComDescripció, ComNif, ComObservacions, ComCostos) " & _
                            "VALUES (" & aSqlString(mDrFill("ComCodi"), False) & ", " _
                            & aSqlString(mDrFill("ComDescripció") & "", False) & ", " _
                            & aSqlString(mDrFill("ComNif") & "", False) & ", " _
                            & aSqlString(mDrFill("ComObservacions") & "", False) & ", " _
                            & IIf(LaActual.OpcióCostos, aSqlBoolean(mDrFill("ComCostos")), False) & ")"
                        ' Appending "" turns a DBNull text field into an empty string before
                        ' quoting. ComCostos is copied only when the current database has
                        ' OpcióCostos set; otherwise False is written.
                        mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                        mReturn = mOleCmd.ExecuteNonQuery
                        ' A result other than one affected row records the key but does not stop
                        ' the loop, so later accounts are still processed.
                        If mReturn <> 1 Then
                            mErroresGraves = mErroresGraves & " *" & mDrFill("ComCodi")
                        End If
                        mComptador += 1
                    End If
                Next
                ' Errors are reported in a single message after all rows, not once per failing
                ' row.
                If mErroresGraves <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) + Trad("Error creant el/s compte/s {ES}Error creando la/s cuenta/s ") & mErroresGraves, MsgBoxStyle.Exclamation)
                End If
            End If
            'Allibero recursos
            mDsFill.Dispose()
            ' These resources are released only on the success path. The Catch block below closes
            ' the connections but does not dispose the table or the adapter.
            mDaFill.Dispose()
            mOleConn.Close() : mOleConn.Dispose()
            mOleConnAl.Close() : mOleConnAl.Dispose()
            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' The summary line is added only when the method finishes without an exception. For
            ' example, three inserts give "Comptes: 3".
            mResumFinal = mResumFinal & (Trad(5600.003, "Comptes") & ": " & mComptador) & vbCrLf
        Catch ex As Exception
            ' On any exception the connections opened above are closed, and no summary
            ' line is added for this category.
            If mOleConn IsNot Nothing Then mOleConn.Close() : mOleConn.Dispose()
            If mOleConnAl IsNot Nothing Then mOleConnAl.Close() : mOleConnAl.Dispose()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            ' mProcedir is a form-level flag, and clearing it here leaves the failure visible
            ' after this method returns.
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try
    End Sub

    'Anexar dades fiscals
    Private Sub zDadesFiscals()
        Dim mComptador As Long = 0
        Dim mDrFill As DataRow
        Dim mCadSQL As String
        Dim mDaFill As OleDbDataAdapter
        Dim mDsFill As DataTable
        ' This second adapter and table hold the DadesAuxNif rows belonging to the NIF being
        ' copied. They are created again for each inserted fiscal record.
        Dim mDrAnx As DataRow
        Dim mDaAnx As OleDbDataAdapter
        Dim mDsAnx As DataTable
        Dim mReturn As Long
        Dim mOleConn As OleDb.OleDbConnection
        Dim mOleConnAl As OleDb.OleDbConnection
        Dim mOleCmd As OleDbCommand
        Dim mErroresGraves As String = ""
        Dim mPendent As String = ""

        ToolStripProcesEnCurs.Text = Trad(5600.011, "Dades Fiscals", False) & "..." : StatusStrip1.Refresh()
        Try
            'Obro les connexions
            mOleConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mOleConn.Open()
            mOleConnAl = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            mOleConnAl.Open()
            'Llegeixo de la Base de Dades
            mCadSQL = "Select * From DadesFiscals Order by DadFisNif"
            mDaFill = New OleDb.OleDbDataAdapter(mCadSQL, mOleConnAl)
            mDsFill = New DataTable
            mDaFill.Fill(mDsFill)
            'Actualitzo la Base de Dades
            If mDsFill.Rows.Count > 0 Then
                For Each mDrFill In mDsFill.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.011, "Dades Fiscals", False) & "..." & mDrFill("DadFisNif") : StatusStrip1.Refresh()
                    ' Rows whose DadFisNif is null or empty are skipped entirely. They are neither
                    ' inserted, counted nor reported.
                    If mDrFill("DadFisNif") & "" <> "" Then
                        'Faig les comprovacions previes
                        '20131202
                        'Si existeix la dada fiscal
                        mCadSQL = "select DadFisNif FROM DadesFiscals where DadFisNif =" & aSqlString(mDrFill("DadFisNif"), False)
                        mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                        mPendent = mOleCmd.ExecuteScalar
                        If mPendent = "" Then
                            'no existeix, faig la sentència INSERT INTO
                            mCadSQL = "INSERT INTO DadesFiscals (DadFisNif, DadFisNom, DadFisCarrer, DadFisPoblació, DadFisCodiPostal, DadFisPaís, DadFisObservacions, DadFisClave, DadFisTipusId) VALUES (" & aSqlString(mDrFill("DadFisNif"), False) & ", " _
                                    & aSqlString(mDrFill("DadFisNom") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisCarrer") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisPoblació") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisCodiPostal") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisPaís") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisObservacions") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisClave") & "", False) & ", " _
                                    & aSqlString(mDrFill("DadFisTipusId") & "", False) & ")"

                            mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                            mReturn = mOleCmd.ExecuteNonQuery
                            ' A failed fiscal insert is recorded, and its auxiliary rows are then
                            ' left uncopied.
                            If mReturn <> 1 Then
                                mErroresGraves = mErroresGraves & " *" & mDrFill("DadFisNif")
                            Else
                                '20170131 Capcalera
                                mCadSQL = "Select * From DadesAuxNif where DAN_Nif=" & aSqlString(mDrFill("DadFisNif"), False)
                                ' The auxiliary rows are read from the annexed database, filtered
                                ' by the same NIF. This happens only after the fiscal row itself
                                ' was inserted with exactly one row affected.
                                mDaAnx = New OleDb.OleDbDataAdapter(mCadSQL, mOleConnAl)
                                mDsAnx = New DataTable
                                mDaAnx.Fill(mDsAnx)
                                If mDsAnx.Rows.Count > 0 Then
                                    For Each mDrAnx In mDsAnx.Rows
                                        '20170131 Capçalera
                                        mCadSQL = "INSERT INTO DadesAuxNif (DAN_Nif, DAN_Clau, DAN_Ordre, DAN_Valor, DAN_Tipus) VALUES (" & aSqlString(mDrAnx("DAN_Nif"), False) & ", " _
                                          & aSqlString(mDrAnx("DAN_Clau") & "", False) & ", " _
                                          & aSqlPunt(mDrAnx("DAN_Ordre") & "") & ", " _
                                          & aSqlString(mDrAnx("DAN_Valor") & "", False) & ", " _
                                          & aSqlString(mDrAnx("DAN_Tipus") & "", False) & ")"
                                        mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                                        mReturn = mOleCmd.ExecuteNonQuery
                                    Next
                                End If

                            End If
                            ' The count covers fiscal records only, not their auxiliary rows, and
                            ' it includes failed fiscal inserts.
                            mComptador += 1
                        End If
                    End If
                Next
                If mErroresGraves <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) + Trad("Error creant dades fiscals {ES}Error creando datos fiscales ") & mErroresGraves, MsgBoxStyle.Exclamation)
                End If
            End If
            'Allibero recursos
            mDsFill.Dispose()
            ' As in the other methods, the per-row DadesAuxNif tables and adapters created inside
            ' the loop are not disposed on this path.
            mDaFill.Dispose()
            mOleConn.Close() : mOleConn.Dispose()
            mOleConnAl.Close() : mOleConnAl.Dispose()
            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' For example, two new NIFs give the summary line "Dades Fiscals: 2".
            mResumFinal = mResumFinal & (Trad(5600.011, "Dades Fiscals") & ": " & mComptador) & vbCrLf
        Catch ex As Exception
            ' The auxiliary table and adapter are still Nothing if the failure happened before any
            ' auxiliary read, which is why each disposal is guarded.
            If mDsAnx IsNot Nothing Then mDsAnx.Dispose()
            If mDaAnx IsNot Nothing Then mDaAnx.Dispose()
            If mDsFill IsNot Nothing Then mDsFill.Dispose()
            If mDaFill IsNot Nothing Then mDaFill.Dispose()
            If mOleConn IsNot Nothing Then mOleConn.Close() : mOleConn.Dispose()
            If mOleConnAl IsNot Nothing Then mOleConnAl.Close() : mOleConnAl.Dispose()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            ' mProcedir is cleared here just as in zComptes, so both methods report a failure the
            ' same way.
            mProcedir = False
        End Try
    End Sub

    'Anexar diaris
    Private Sub zDiaris()
        Dim mComptador As Long = 0
        Dim mDrFill As DataRow
        Dim mCadSQL As String
        Dim mDaFill As OleDbDataAdapter
        Dim mDsFill As DataTable
        Dim mReturn As Long
        Dim mOleConn As OleDb.OleDbConnection
        Dim mOleConnAl As OleDb.OleDbConnection
        Dim mOleCmd As OleDbCommand
        Dim mErroresGraves As String = ""
        Dim mPendent As String = ""

        ToolStripProcesEnCurs.Text = Trad(5600.009, "Diaris", False) & "..." : StatusStrip1.Refresh()
        Try
            'Obro les connexions
            mOleConn = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            mOleConn.Open()
            mOleConnAl = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            mOleConnAl.Open()
            'Llegeixo de la Base de Dades
            mCadSQL = "Select * From Diaris"
            mDaFill = New OleDb.OleDbDataAdapter(mCadSQL, mOleConnAl)
            mDsFill = New DataTable
            mDaFill.Fill(mDsFill)
            'Actualitzo la Base de Dades
            If mDsFill.Rows.Count > 0 Then
                For Each mDrFill In mDsFill.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.009, "Diaris", False) & "..." & mDrFill("DiaId") : StatusStrip1.Refresh()
                    'Faig les comprovacions previes
                    'Si existeix el Diari 
                    mCadSQL = "select DiaId FROM Diaris where DiaId =" & aSqlString(mDrFill("DiaId"), False)
                    mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                    mPendent = mOleCmd.ExecuteScalar
                    If mPendent = "" Then
                        'no existeix, faig la sentència INSERT INTO
                        mCadSQL = "INSERT INTO Diaris (DiaId, DiaDescripció) " & _
                            "VALUES (" & aSqlString(mDrFill("DiaId"), False) & ", " _
                            & aSqlString(mDrFill("DiaDescripció") & "", False) & ")"
                        mOleCmd = New OleDbCommand(mCadSQL, mOleConn)
                        ' Only DiaId and DiaDescripció are copied. Any other columns of Diaris
                        ' receive whatever the target table gives them by default.
                        mReturn = mOleCmd.ExecuteNonQuery
                        If mReturn <> 1 Then
                            mErroresGraves = mErroresGraves & " *" & mDrFill("DiaId")
                        End If
                        ' As in zComptes, the count includes inserts whose affected-row result was
                        ' not one.
                        mComptador += 1
                    End If
                Next
                If mErroresGraves <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) + Trad("Error creant diaris {ES}Error creando diarios ") & mErroresGraves, MsgBoxStyle.Exclamation)
                End If
            End If
            'Allibero recursos
            mDsFill.Dispose()
            mDaFill.Dispose()
            mOleConn.Close() : mOleConn.Dispose()
            mOleConnAl.Close() : mOleConnAl.Dispose()
            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' This line is appended after the accounts and fiscal data lines only if those methods
            ' also ran to completion.
            mResumFinal = mResumFinal & (Trad(5600.009, "Diaris") & ": " & mComptador) & vbCrLf
        Catch ex As Exception
            If mOleConn IsNot Nothing Then mOleConn.Close() : mOleConn.Dispose()
            If mOleConnAl IsNot Nothing Then mOleConnAl.Close() : mOleConnAl.Dispose()
            MsgBox(Me.Name & " " & System.Reflection.MethodBase.GetCurrentMethod.Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            ' The cursor is reset here because the failure ends this method's work, and it would
            ' otherwise stay as the caller left it.
            mProcedir = False
        End Try
    End Sub

End Class
