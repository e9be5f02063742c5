' Copies records from an annexed database, read through LaAnexa.CadenaConnexióReadOnly, into the
' current database at LaActual.CadenaConnexió, appending rows to VencimPaga, RetenIRPF,
' Donacions182 and AssentDetNotes. Each routine opens a read connection and a write connection,
' loads the source rows into a DataTable, then runs one concatenated INSERT per row, replacing the
' row's link to a source AssentDet detail with that detail's AsdAuxiliar value. The first three
' copy either every row (optTot checked) or only rows joined to a detail with AsdAuxiliar > 0,
' while notes are always filtered that way. Every routine shows progress in ToolStripProcesEnCurs,
' appends a count line to mResumFinal, and on an exception shows the message and sets mProcedir to
' False.
Partial Public Class frmAnexionar
    Inherits System.Windows.Forms.Form

#Region "Efectes a Pagar"
    ''' <summary>
    ''' Appends the source's payable items to the target's VencimPaga. Every column except VenPagId
    ''' is written, so the source id survives only in the progress text and the error list. Rows
    ''' inserted before an exception stay in the target, since each INSERT runs on its own.
    ''' </summary>
    Private Sub zVencimPaga()
        Dim RowVenciment As DataRow
        Dim Sql As String
        Dim NumTrob As Long
        Dim NumRegistres As Long = 0
        Dim DaVenciment As OleDb.OleDbDataAdapter
        Dim TaulaVenciment As DataTable
        Dim NumReg As Long
        Dim IdDetSelect As Long
        Dim MySelectComand As OleDb.OleDbCommand
        Dim ConnexioUpdate, ConnexioSelect As OleDb.OleDbConnection
        Dim Err1, Err2 As String
        Err1 = ""
        Err2 = ""
        ToolStripProcesEnCurs.Text = Trad(5600.007, "Efectes a Pagar") & "..."
        ' The loop below runs on the UI thread without yielding, so the strip is repainted
        ' explicitly each time its text changes; otherwise the label would only show its final
        ' state.
        StatusStrip1.Refresh()
        Try
            '-- Efectes a pagar
            ConnexioUpdate = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexioUpdate.Open()
            ConnexioSelect = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            ConnexioSelect.Open()
            ' With optTot checked, all payables are copied, including those with no detail or an
            ' unmapped one. Otherwise the inner join keeps only rows whose detail exists in the
            ' source with AsdAuxiliar > 0.
            If optTot.Checked = True Then
                Sql = "Select * From VencimPaga Order by VenPagId"
            Else
                Sql = "SELECT VencimPaga.*, AssentDet.AsdAuxiliar FROM VencimPaga INNER JOIN AssentDet ON VencimPaga.VenPagAsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"
            End If
            DaVenciment = New OleDb.OleDbDataAdapter(Sql, ConnexioSelect)
            TaulaVenciment = New DataTable
            DaVenciment.Fill(TaulaVenciment)
            If TaulaVenciment.Rows.Count > 0 Then
                For Each RowVenciment In TaulaVenciment.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.007, "Efectes a Pagar") & "..." & RowVenciment.Item("VenPagId") & " " & RowVenciment.Item("VenPagData")
                    StatusStrip1.Refresh()
                    ' AndAlso makes the DBNull test run first, so the <> 0 comparison never sees a
                    ' DBNull value.
                    If Not IsDBNull(RowVenciment.Item("VenPagAsdIdDet")) AndAlso RowVenciment.Item("VenPagAsdIdDet") <> 0 Then
                        Sql = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=" & RowVenciment.Item("VenPagAsdIdDet")
                        MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioSelect)
                        ' If the detail exists but its AsdAuxiliar is not above zero,
                        ' ExecuteScalar returns Nothing, which converts to 0. Example:
                        ' VenPagAsdIdDet 120 with AsdAuxiliar 875 is written as 875; with
                        ' AsdAuxiliar 0 it is written as 0.
                        IdDetSelect = MySelectComand.ExecuteScalar()
                    Else
                        IdDetSelect = 0
                    End If
                    ' Appending "" turns a DBNull text value into an empty string before
                    ' aSqlString. Date columns pass through NullToDataBuida before aSqlDate.
                    Sql = "INSERT INTO VencimPaga (VenPagAsdIdDet, VenPagData, VenPagVenciment, VenPagProveidor, VenPagBanc, VenPagImport, VenPagDivisa, VenPagImportDivisa, VenPagControl, VenPagSituació, VenPagDataSituació, VenPagObservacions) VALUES (" & IdDetSelect & ", " & aSqlDate(NullToDataBuida(RowVenciment.Item("VenPagData")), True) & ", " & aSqlDate(NullToDataBuida(RowVenciment.Item("VenPagVenciment")), True) & ", " & aSqlString(RowVenciment.Item("VenPagProveidor") & "", False) & ", " & aSqlString(RowVenciment.Item("VenPagBanc") & "", False) & ", " & aSqlPunt(RowVenciment.Item("VenPagImport")) & ", " & aSqlString(RowVenciment.Item("VenPagDivisa") & "", False) & ", " & aSqlPunt(RowVenciment.Item("VenPagImportDivisa")) & ", " & aSqlString(RowVenciment.Item("VenPagControl") & "", False) & ", " & aSqlString(RowVenciment.Item("VenPagSituació") & "", False) & ", " & aSqlDate(NullToDataBuida(RowVenciment.Item("VenPagDataSituació")), True) & ", " & aSqlString(RowVenciment.Item("VenPagObservacions") & "", False) & ")"
                    MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                    NumReg = MySelectComand.ExecuteNonQuery
                    ' Any affected-row count other than one adds the source id to Err1 with a " *"
                    ' prefix, for example " *12 *15".
                    If NumReg <> 1 Then
                        Err1 = Err1 & " *" & RowVenciment.Item("VenPagId")
                    End If
                    ' The counter reported in mResumFinal counts every processed row, including
                    ' those listed in Err1.
                    NumRegistres = NumRegistres + 1
                Next
                ' Failures are gathered and reported in a single warning after the loop rather
                ' than one per row.
                If Err1 <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant efectes a pagar {ES}Error creando efectos a pagar ") & Err1, MsgBoxStyle.Exclamation)
                End If
            End If
            ' The table and adapter are disposed only on this path; the catch block disposes only
            ' the two connections.
            TaulaVenciment.Dispose()
            DaVenciment.Dispose()
            ConnexioUpdate.Close()
            ConnexioUpdate.Dispose()
            ConnexioSelect.Close()
            ConnexioSelect.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            mResumFinal = mResumFinal & Trad(5600.007, "Efectes a Pagar") & ": " & NumRegistres & vbCrLf
        Catch ex As Exception
            ' The IsNot Nothing checks cover exceptions thrown before one or both connections were
            ' created.
            If ConnexioUpdate IsNot Nothing Then ConnexioUpdate.Dispose()
            If ConnexioSelect IsNot Nothing Then ConnexioSelect.Dispose()
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            ' mProcedir is form state shared with the caller's flow; clearing it records that this
            ' step failed.
            mProcedir = False
        End Try
    End Sub
#End Region
#Region "Retencions IRPF"
    ''' <summary>
    ''' Appends the source's withholding records to the target's RetenIRPF, giving each copied row a
    ''' fresh RetNúmero that continues after the highest number already in the target.
    ''' </summary>
    Private Sub zIRPF()
        Dim RowIRPF As DataRow
        Dim Sql As String
        Dim NumRetenc, IdDetSel As Long
        Dim NumRegistres As Long = 0
        Dim DaIRPF As OleDb.OleDbDataAdapter
        Dim TaulaIRPF As DataTable
        Dim NumReg As Long
        Dim MySelectComand As OleDb.OleDbCommand
        Dim ConnexioUpdate, ConnexioSelect As OleDb.OleDbConnection
        Dim Err1, Err2 As String
        Err1 = ""
        Err2 = ""
        ToolStripProcesEnCurs.Text = Trad(5600.008, "Retencions IRPF") & "..."
        StatusStrip1.Refresh()
        Try
            ConnexioUpdate = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexioUpdate.Open()
            ConnexioSelect = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            ConnexioSelect.Open()
            If optTot.Checked = True Then
                Sql = "Select * From RetenIRPF Order by RetNúmero"
            Else
                Sql = "SELECT RetenIRPF.*, AssentDet.AsdAuxiliar FROM RetenIRPF INNER JOIN AssentDet ON RetenIRPF.RetAsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"
            End If
            DaIRPF = New OleDb.OleDbDataAdapter(Sql, ConnexioSelect)
            TaulaIRPF = New DataTable
            DaIRPF.Fill(TaulaIRPF)
            If TaulaIRPF.Rows.Count > 0 Then
                ' The starting number is read from ConnexioUpdate, so numbering follows the target
                ' table, not the source.
                Sql = "Select TOP 1 RetNúmero From RetenIRPF Order by RetNúmero desc"
                MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                NumRetenc = MySelectComand.ExecuteScalar
                For Each RowIRPF In TaulaIRPF.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.008, "Retencions IRPF") & "..." & RowIRPF.Item("RetNúmero") & " " & RowIRPF.Item("RetNom")
                    StatusStrip1.Refresh()
                    ' Incremented before the insert. Example: target maximum 40 and three source
                    ' rows gives 41, 42 and 43, whatever their source numbers were.
                    NumRetenc = NumRetenc + 1
                    If Not IsDBNull(RowIRPF.Item("RetAsdIdDet")) AndAlso RowIRPF.Item("RetAsdIdDet") <> 0 Then
                        Sql = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=" & RowIRPF.Item("RetAsdIdDet")
                        MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioSelect)
                        ' As with payables, an unmapped or missing detail converts the empty
                        ' scalar result to 0.
                        IdDetSel = MySelectComand.ExecuteScalar()
                    Else
                        IdDetSel = 0
                    End If
                    Sql = "INSERT INTO RetenIRPF (RetAsdIdDet, RetNúmero, RetNom, RetNif, RetProvíncia, RetClave, RetBase) VALUES (" & IdDetSel & ", " & NumRetenc & ", " & aSqlString(RowIRPF.Item("RetNom") & "", False) & ", " & aSqlString(RowIRPF.Item("RetNif") & "", False) & ", " & aSqlString(RowIRPF.Item("RetProvíncia") & "", False) & ", " & aSqlString(RowIRPF.Item("RetClave") & "", False) & ", " & aSqlPunt(RowIRPF.Item("RetBase")) & ")"
                    MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                    NumReg = MySelectComand.ExecuteNonQuery
                    If NumReg <> 1 Then
                        ' The error list shows the source RetNúmero, not the new number assigned
                        ' in the target.
                        Err1 = Err1 & " *" & RowIRPF.Item("RetNúmero")
                    End If
                    ' Failed inserts are still counted, and each processed row has already
                    ' consumed a number from NumRetenc.
                    NumRegistres = NumRegistres + 1
                Next
                If Err1 <> "" Then
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant IVA Sup. {ES}Error creando IVA Sup. ") & Err1, MsgBoxStyle.Exclamation)
                End If
            End If
            TaulaIRPF.Dispose()
            DaIRPF.Dispose()
            ConnexioUpdate.Close()
            ConnexioUpdate.Dispose()
            ConnexioSelect.Close()
            ConnexioSelect.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' The summary line reports processed rows, not only successful inserts.
            mResumFinal = mResumFinal & Trad(5600.008, "Retencions IRPF") & ": " & NumRegistres & vbCrLf

        Catch ex As Exception
            If ConnexioUpdate IsNot Nothing Then ConnexioUpdate.Dispose()
            If ConnexioSelect IsNot Nothing Then ConnexioSelect.Dispose()
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try
    End Sub
#End Region
#Region "Donacions182"
    ''' <summary>
    ''' Appends the source's Donacions182 rows to the target using the same pattern as zIRPF: each
    ''' copied row gets a new D182Número after the target's current maximum, and its detail link is
    ''' replaced by the source detail's AsdAuxiliar.
    ''' </summary>
    Private Sub zDonacions182()
        Dim RowDon182 As DataRow
        Dim Sql As String
        Dim NumRetenc, IdDetSel As Long
        Dim NumRegistres As Long = 0
        Dim DaDon182 As OleDb.OleDbDataAdapter
        Dim TaulaD182 As DataTable
        Dim NumReg As Long
        Dim MySelectComand As OleDb.OleDbCommand
        Dim ConnexioUpdate, ConnexioSelect As OleDb.OleDbConnection
        Dim Err1, Err2 As String
        Err1 = ""
        Err2 = ""
        ToolStripProcesEnCurs.Text = Trad(5600.012, "Donacions (mod.182)") & "..."
        StatusStrip1.Refresh()
        Try
            ConnexioUpdate = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexioUpdate.Open()
            ConnexioSelect = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            ConnexioSelect.Open()
            If optTot.Checked = True Then
                Sql = "Select * From Donacions182 Order by D182Número"
            Else
                Sql = "SELECT Donacions182.*, AssentDet.AsdAuxiliar FROM Donacions182 INNER JOIN AssentDet ON Donacions182.D182AsdIdDet = AssentDet.AsdIdDet WHERE AssentDet.AsdAuxiliar >0"

            End If
            DaDon182 = New OleDb.OleDbDataAdapter(Sql, ConnexioSelect)
            TaulaD182 = New DataTable
            DaDon182.Fill(TaulaD182)
            If TaulaD182.Rows.Count > 0 Then
                ' The maximum is taken from the target through ConnexioUpdate before the loop, so
                ' each row's new number depends only on the rows copied before it in this run.
                Sql = "Select TOP 1 D182Número From Donacions182 Order by D182Número desc"
                MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                NumRetenc = MySelectComand.ExecuteScalar
                For Each RowDon182 In TaulaD182.Rows
                    ToolStripProcesEnCurs.Text = Trad(5600.012, "Donacions (mod.182)") & "..." & RowDon182.Item("D182Número") & " " & RowDon182.Item("D182Nom")
                    StatusStrip1.Refresh()
                    ' NumRetenc advances once per source row whether or not its insert succeeds.
                    NumRetenc = NumRetenc + 1
                    If Not IsDBNull(RowDon182.Item("D182AsdIdDet")) AndAlso RowDon182.Item("D182AsdIdDet") <> 0 Then
                        Sql = "Select AsdAuxiliar From AssentDet Where AsdAuxiliar > 0 and AsdIdDet=" & RowDon182.Item("D182AsdIdDet")
                        MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioSelect)
                        ' An empty scalar result, meaning no source detail with AsdAuxiliar > 0,
                        ' converts to 0.
                        IdDetSel = MySelectComand.ExecuteScalar()
                    Else
                        IdDetSel = 0
                    End If
                    ' D182RevocacióAny is concatenated directly, with no formatting helper,
                    ' unlike the other fields; a null is written as Null.
                    Sql = "INSERT INTO Donacions182 (D182AsdIdDet, D182Número, D182Nom, D182Nif, D182NifRepresLegal, D182Província, D182Clave, D182PercentDeducció, D182EnEspècie, D182ComunitatAutònoma, D182PercentDeduccióComAut, D182NaturalesaDelDeclarat, D182Revocació, D182RevocacióAny, D182BéTipus, D182BéIdentificació, D182Observacions) VALUES (" &
                        IdDetSel & ", " & NumRetenc & ", " & aSqlString(RowDon182.Item("D182Nom") & "", False) & ", " & aSqlString(RowDon182.Item("D182Nif") & "", False) & ", " & aSqlString(RowDon182.Item("D182NifRepresLegal") & "", False) & ", " &
                        aSqlString(RowDon182.Item("D182Província") & "", False) & ", " & aSqlString(RowDon182.Item("D182Clave") & "", False) & ", " &
                        aSqlPunt(RowDon182.Item("D182PercentDeducció")) & ", " & aSqlBoolean(RowDon182.Item("D182EnEspècie")) & ", " &
                        aSqlString(RowDon182.Item("D182ComunitatAutònoma") & "", False) & ", " & aSqlPunt(RowDon182.Item("D182PercentDeduccióComAut")) & ", " &
                        aSqlString(RowDon182.Item("D182NaturalesaDelDeclarat") & "", False) & ", " & aSqlBoolean(RowDon182.Item("D182Revocació")) & ", " &
                        If(IsDBNull(RowDon182.Item("D182RevocacióAny")), "Null", RowDon182.Item("D182RevocacióAny")) & ", " & aSqlString(RowDon182.Item("D182BéTipus") & "", False) & ", " & aSqlString(RowDon182.Item("D182BéIdentificació") & "", False) & ", " & aSqlString(RowDon182.Item("D182Observacions") & "", False) & ")"
                    MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                    NumReg = MySelectComand.ExecuteNonQuery
                    If NumReg <> 1 Then
                        ' The source D182Número is listed so the failing source rows can be found.
                        Err1 = Err1 & " *" & RowDon182.Item("D182Número")
                    End If
                    NumRegistres = NumRegistres + 1
                Next
                If Err1 <> "" Then
                    ' One warning after the loop lists every failed row.
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant D182 {ES}Error creando D182 ") & Err1, MsgBoxStyle.Exclamation)
                End If
            End If
            TaulaD182.Dispose()
            DaDon182.Dispose()
            ConnexioUpdate.Close()
            ConnexioUpdate.Dispose()
            ConnexioSelect.Close()
            ConnexioSelect.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' The label passed to Trad also serves as the status text, so the summary and the
            ' progress line use the same wording.
            mResumFinal = mResumFinal & Trad(5600.012, "Donacions (mod.182)") & ": " & NumRegistres & vbCrLf

        Catch ex As Exception
            If ConnexioUpdate IsNot Nothing Then ConnexioUpdate.Dispose()
            If ConnexioSelect IsNot Nothing Then ConnexioSelect.Dispose()
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try
    End Sub
#End Region
#Region "Detall Assentament - Notes"
    ''' <summary>
    ''' Copies notes attached to source entry details. Unlike the other routines, it ignores optTot
    ''' and always copies only notes whose detail has AsdAuxiliar &gt; 0.
    ''' </summary>
    Private Sub zNotes()
        Dim RowNotes As DataRow
        Dim Sql As String
        Dim NumReg As Long
        Dim NumRegistres As Long = 0
        Dim DaNotes As OleDb.OleDbDataAdapter
        Dim TaulaNotes As DataTable
        Dim MySelectComand As OleDb.OleDbCommand
        Dim ConnexioUpdate, ConnexioSelect As OleDb.OleDbConnection
        Dim Err1, Err2 As String
        Err1 = ""
        Err2 = ""
        ToolStripProcesEnCurs.Text = chkNotes.Text & "..."
        StatusStrip1.Refresh()
        Try
            ConnexioUpdate = New OleDb.OleDbConnection(LaActual.CadenaConnexió)
            ConnexioUpdate.Open()
            ConnexioSelect = New OleDb.OleDbConnection(LaAnexa.CadenaConnexióReadOnly)
            ConnexioSelect.Open()
            ' The join supplies AsdAuxiliar next to each note; that value becomes the AsdnIdDet of
            ' the inserted note, re-pointing it to the detail the mapping refers to.
            Sql = "SELECT AssentDetNotes.*, AssentDet.AsdAuxiliar FROM AssentDet INNER JOIN AssentDetNotes ON AssentDet.AsdIdDet = AssentDetNotes.AsdnIdDet WHERE AssentDet.AsdAuxiliar > 0"
            DaNotes = New OleDb.OleDbDataAdapter(Sql, ConnexioSelect)
            TaulaNotes = New DataTable
            DaNotes.Fill(TaulaNotes)
            If TaulaNotes.Rows.Count > 0 Then
                For Each RowNotes In TaulaNotes.Rows
                    ToolStripProcesEnCurs.Text = chkNotes.Text & "..." & RowNotes.Item("AsdAuxiliar") & " " & RowNotes.Item("AsdnNota")
                    StatusStrip1.Refresh()
                    ' Only the detail id and the note text are copied; any other AssentDetNotes
                    ' columns get the target's defaults.
                    Sql = "INSERT INTO AssentDetNotes (AsdnIdDet, AsdnNota) VALUES (" & RowNotes.Item("AsdAuxiliar") & ", " & aSqlString(RowNotes.Item("AsdnNota") & "", False) & ")"
                    MySelectComand = New OleDb.OleDbCommand(Sql, ConnexioUpdate)
                    NumReg = MySelectComand.ExecuteNonQuery
                    If NumReg <> 1 Then
                        ' Both the mapped detail id and the note text go into the error list,
                        ' since notes have no number of their own here.
                        Err1 = Err1 & " *" & RowNotes.Item("AsdAuxiliar") & " " & RowNotes.Item("AsdnNota")
                    End If
                    NumRegistres = NumRegistres + 1
                Next
                If Err1 <> "" Then
                    ' The single warning lists every failed note after the loop.
                    MsgBox(Trad(111, "ATENCIÓ !!") & fCR(1) & Trad("Error creant efectes a cobrar {ES}Error creando efectos a cobrar ") & Err1, MsgBoxStyle.Exclamation)
                End If
            End If
            TaulaNotes.Dispose()
            DaNotes.Dispose()
            ConnexioUpdate.Close()
            ConnexioUpdate.Dispose()
            ConnexioSelect.Close()
            ConnexioSelect.Dispose()

            ToolStripProcesEnCurs.Text = ""
            StatusStrip1.Refresh()
            ' chkNotes.Text labels both the progress text and the summary line, so renaming the
            ' checkbox changes both.
            mResumFinal = mResumFinal & chkNotes.Text & ": " & NumRegistres & vbCrLf

        Catch ex As Exception
            ' Only the connections are disposed here; the catch then resets the cursor and clears
            ' mProcedir as the other routines do.
            If ConnexioUpdate IsNot Nothing Then ConnexioUpdate.Dispose()
            If ConnexioSelect IsNot Nothing Then ConnexioSelect.Dispose()
            MsgBox(Me.Name & " " & Reflection.MethodBase.GetCurrentMethod().Name & fCR(1) & ex.Message, MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            mProcedir = False
        End Try
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' All three option buttons react the same way: clicking any of them calls zActivarFrames.
    ''' </summary>
    Private Sub optData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optData.Click
        zActivarFrames()
    End Sub
    Private Sub optNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNumero.Click
        zActivarFrames()
    End Sub
    Private Sub optParcial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optParcial.Click
        zActivarFrames()
    End Sub

End Class
