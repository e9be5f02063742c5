' Keeps one AmortDet row in public fields and moves it to and from the database over OLE DB.
' CrearNouRegistre inserts an empty row under an AmortCap id and returns the new key. The shared
' OnRowUpdated handler reads that key on the shared connection mConn. Carregar fills the fields.
' Desar writes them back and adds the change in amount to the parent AmortCap total through
' clsGwAmortCap. Eliminar subtracts the amount from that total and deletes the row in one
' transaction.
Imports System.Data.OleDb

Public Class clsGWAmortDet

    ''' <summary>
    ''' An ADId of 0 means there is no row: Eliminar then does nothing and returns False.
    ''' </summary>
    Public ADId As Long
    Public ADACId As Long
    Public ADDataInici As Date
    Public ADData As Date
    Public ADImport As Double
    Public ADObservacio As String
    Public ADAsdIdDet As Integer
    Public ADPercentAnual As Double
    Public ClsComptabilitat As New clsGwComptabilitat

    ''' <summary>
    ''' This holds the amount already stored for the row, and the caller sets it, since neither
    ''' Buidar nor Carregar does. When it is 0, Desar treats the whole ADImport as new. For example,
    ''' a stored 100 with an ADImport of 150 adds 50 to the parent total.
    ''' </summary>
    Public mImportAnterior As Double = 0

    ''' <summary>
    ''' These are shared so that the shared OnRowUpdated handler can query the connection
    ''' CrearNouRegistre opened and hand the new id back.
    ''' </summary>
    Private Shared mConn As OleDbConnection
    Private Shared mNewId As Long

    ''' <summary>
    ''' This leaves mImportAnterior and ClsComptabilitat untouched.
    ''' </summary>
    Public Sub Buidar()
        ADId = 0
        ADACId = 0
        ADData = pbDataBuida
        ADDataInici = pbDataBuida
        ADImport = 0
        ADObservacio = ""
        ADAsdIdDet = 0
        ADPercentAnual = 0
    End Sub

    ''' <summary>
    ''' Returns the new ADId, or 0 on any error. Only ADACId is set, and the other columns take the
    ''' table defaults.
    ''' </summary>
    Public Function CrearNouRegistre(xClsComptabilitat As clsGwComptabilitat, xADACId As Long) As Long

        CrearNouRegistre = 0
        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()
            Dim daAmortDet As New System.Data.OleDb.OleDbDataAdapter("Select ADId From AmortDet", mConn)
            daAmortDet.InsertCommand = New System.Data.OleDb.OleDbCommand("INSERT INTO AmortDet (ADACId) Values(" & xADACId & ")", mConn)
            Dim drAmortDet As DataRow
            Dim tbAmortDet As New DataTable
            ' Fill loads the existing ids unchanged, so Update sends only the one added row,
            ' through InsertCommand.
            daAmortDet.Fill(tbAmortDet)
            drAmortDet = tbAmortDet.NewRow()
            tbAmortDet.Rows.Add(drAmortDet)
            ' The handler must be attached before Update, because it runs during Update and is the
            ' only place mNewId gets its value.
            AddHandler daAmortDet.RowUpdated, New OleDbRowUpdatedEventHandler(AddressOf OnRowUpdated)
            daAmortDet.Update(tbAmortDet)

            CrearNouRegistre = mNewId
            mConn.Close()
        Catch ex As Exception
            MsgBox("ERROR clsGwAmortDet.CrearNouRegistre" & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConn IsNot Nothing Then mConn.Close()
        End Try

    End Function

    Private Shared Sub OnRowUpdated(sender As Object, args As OleDbRowUpdatedEventArgs)
        ' Only perform this event block for INSERT commands.
        mNewId = 0
        Dim sql As String = "SELECT @@IDENTITY"
        Dim cmd1 As OleDbCommand = New OleDbCommand(sql, mConn)
        If args.StatementType = StatementType.Insert Then
            mNewId = CInt(cmd1.ExecuteScalar())
            args.Row("ADId") = mNewId
        End If
    End Sub

    ''' <summary>
    ''' Uses the ADImport and ADACId currently held, so the row should be loaded first for the
    ''' parent total to fall by the stored amount.
    ''' </summary>
    Public Function Eliminar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Eliminar = False
        Try
            mConn = New OleDbConnection(xClsComptabilitat.CadenaConnexió)
            mConn.Open()
            If ADId <> 0 Then

                'Ajustem import desamortitzat
                Dim str = "UPDATE AmortCap SET ACTotalAmortitzat = ACTotalAmortitzat - " & aSqlPunt(ADImport) & " Where ACId = " & ADACId
                ' Both statements run in this transaction, so an error before Commit leaves
                ' neither applied. For example, a total of 500 with an ADImport of 120 leaves 380.
                Dim tr As OleDbTransaction = mConn.BeginTransaction()
                Dim cmd As OleDbCommand = New OleDbCommand(str, mConn, tr)
                Dim ilin As Long = cmd.ExecuteNonQuery

                'Eliminem el registre
                str = "Delete From AmortDet Where ADId = " & ADId
                cmd = New OleDbCommand(str, mConn, tr)
                ilin = cmd.ExecuteNonQuery
                tr.Commit()
                Eliminar = True
            End If
            mConn.Close()
            mConn.Dispose()

        Catch ex As Exception
            MsgBox("ERROR clsGwAmortDet.Eliminar " & fCR(2) & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Fields are cleared first, so an id of 0, a missing row or a failed read leaves the object
    ''' empty. ClsComptabilitat is replaced even for an id of 0.
    ''' </summary>
    Public Sub Carregar(xClsComptabilitat As clsGwComptabilitat, xId As Long)

        Buidar()
        ClsComptabilitat = xClsComptabilitat
        Dim myConn As OleDb.OleDbConnection = Nothing
        Try
            If xId = 0 Then Exit Sub
            myConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            myConn.Open()
            Dim daAmortDet As OleDb.OleDbDataAdapter
            Dim tb As DataTable
            Dim dr As DataRow
            Dim strSql As String
            strSql = "SELECT * FROM AmortDet Where ADId = " & xId
            daAmortDet = New OleDb.OleDbDataAdapter(strSql, myConn)
            tb = New DataTable
            daAmortDet.Fill(tb)
            If tb.Rows.Count > 0 Then
                dr = tb.Rows(0)
                If Not dr Is Nothing Then
                    With dr
                        ADId = .Item("AdId")
                        ADACId = NullToZero(.Item("ADACId"))
                        ADData = NullToDataBuida(.Item("ADData"))
                        ADDataInici = NullToDataBuida(.Item("ADDataInici"))
                        ADImport = NullToZero(.Item("ADImport"))
                        ' Concatenating with an empty string turns a database null into an empty
                        ' string.
                        ADObservacio = .Item("ADObservacio") & ""
                        ADAsdIdDet = NullToZero(.Item("ADAsdIdDet"))
                        ADPercentAnual = NullToZero(.Item("ADPercentAnual"))
                    End With
                End If
            End If
            tb.Dispose()
            daAmortDet.Dispose()
        Catch ex As Exception
            MessageBox.Show("ERROR clsGwAmortDet.Carregar " & fCR(2) & ex.Message)
        Finally
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the result of clsGwAmortCap.Desar. It returns False if the user declines, no row
    ''' matches ADId, or an error occurs.
    ''' </summary>
    Public Function Desar(xClsComptabilitat As clsGwComptabilitat) As Boolean
        Desar = False
        Dim myConn As OleDb.OleDbConnection = Nothing
        Try
            Dim cmd As OleDbCommand
            Dim strSql As String
            Dim ilin As Long
            Dim clsAmortCap As New clsGwAmortCap
            Dim vDif As Double = 0
            clsAmortCap.Carregar(xClsComptabilitat, ADACId, Nothing)
            If mImportAnterior <> 0 Then
                vDif = ADImport - mImportAnterior
            Else
                vDif = ADImport
            End If
            ' The pending amount is acquisition value minus amortised amount minus the change. For
            ' example, 1000 - 900 - 150 = -50 triggers the question. No is the default answer and
            ' exits without saving.
            If clsAmortCap.ACValorAdquisicio - clsAmortCap.ACTotalAmortitzat - vDif < 0 Then
                'ATENCIÓ: El import a amortitzar és superior al pendent, vols continuar?
                Dim vMsgBox As String = Trad("El import a amortitzar es superior al pendent, vols continuar?{ES}El importe a amortizar es superior al pendiente, quieres continuar?", "", False)
                If MsgBox(vMsgBox, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Function
            End If

            ' ADACId is not written, so the row stays under the parent it was created with.
            strSql = "UPDATE AmortDet Set  " &
                " ADData = " & aSqlDate(ADData, True) & "," &
                " ADDataInici = " & aSqlDate(ADDataInici, True) & "," &
                " ADImport  = " & aSqlPunt(ADImport) & "," &
                " ADObservacio = " & aSqlString(ADObservacio, False) & "," &
                " ADAsdIdDet  = " & aSqlPunt(ADAsdIdDet) & "," &
                " ADPercentAnual  = " & aSqlPunt(ADPercentAnual) &
                " WHERE ADId = " & aSqlPunt(ADId)
            myConn = New OleDb.OleDbConnection(xClsComptabilitat.CadenaConnexió)
            myConn.Open()
            cmd = New System.Data.OleDb.OleDbCommand(strSql, myConn)
            ilin = cmd.ExecuteNonQuery
            ' The parent total moves by vDif only when exactly one row was updated.
            If ilin = 1 Then
                clsAmortCap.ACTotalAmortitzat = clsAmortCap.ACTotalAmortitzat + vDif
                Desar = clsAmortCap.Desar(xClsComptabilitat)
            Else
                MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar el registre actual{ES}No ha se ha podido guardar el registro actual", "", False) & ".  ADId = " & ADId, MsgBoxStyle.Exclamation)
            End If
            myConn.Close()
            myConn.Dispose()
        Catch ex As Exception
            MsgBox(Trad(111, "ATENCIÓ !!", False) & fCR(1) & Trad("No s'ha pogut desar el registre actual{ES}No ha se ha podido guardar el registro actual", "", False) & ".  ADId = " & ADId & fCR(2) & ex.Message, MsgBoxStyle.OkOnly)
        Finally
            If myConn IsNot Nothing Then myConn.Dispose()
        End Try
    End Function


End Class
