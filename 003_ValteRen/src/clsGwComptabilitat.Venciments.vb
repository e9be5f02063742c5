' Reads lookup data for due-date, payment and cheque screens from an OLE DB database: the earliest
' and latest due dates, the lowest and highest ids, and the distinct situation and bank values of
' the VencimCobr, VencimPaga and ccXecs tables. Each function opens its own connection from
' CadenaConnexió, fills a DataTable through an OleDbDataAdapter and copies the result into a plain
' array. The three public fields are the only shared state, and they should be set before any
' call. Errors are shown in a MessageBox instead of being thrown, so callers always get either
' default values or Nothing.
Imports System.Data.OleDb
Imports ICSharpCode

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class clsGwComptabilitat
#Region "Variables i propietats"
    ''' <summary>
    ''' Connection string used to open a fresh OleDbConnection in every function below.
    ''' </summary>
    Public CadenaConnexió$
    ''' <summary>
    ''' Used here only to build error messages, between the fCR(1) and fCR(2) pieces.
    ''' </summary>
    Public Camí$
    ''' <summary>
    ''' "ES" switches some error messages to Spanish, and any other value gives Catalan; the min/max
    ''' functions and XecsSituacions ignore it.
    ''' </summary>
    Public Idioma$
#End Region

#Region "Venciments vist per Cobraments"
    ''' <summary>
    ''' Returns {earliest, latest} VenCobVenciment; both elements start as the VB date literal for
    ''' midnight of the default date, which equals DateTime.MinValue, and stay so when the table is
    ''' empty or the query fails.
    ''' </summary>
    Public Function VencimCobrMinMaxVencim() As DateTime()
        Dim _Dates() As DateTime = New DateTime() {#12:00:00 AM#, #12:00:00 AM#}
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "SELECT Min(VenCobVenciment) AS xMin, Max(VenCobVenciment) as xMax FROM VencimCobr"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            ' An aggregate query without GROUP BY returns one row even on an empty table, but then
            ' both values are DBNull, which is why each one is checked before assignment.
            If _Tbl.Rows.Count > 0 Then
                Dim _Lin As DataRow = _Tbl.Rows.Item(0)
                If IsDBNull(_Lin.Item("xMin")) = False Then _Dates(0) = _Lin.Item("xMin")
                If IsDBNull(_Lin.Item("xMax")) = False Then _Dates(1) = _Lin.Item("xMax")
            End If
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            ' The exception is swallowed after the message, so the caller still receives the
            ' default dates.
            MessageBox.Show("ERROR buscant el primer i últim venciment de la Taula 'VencimCobr' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
        Return _Dates
    End Function

    ''' <summary>
    ''' Returns the distinct VenCobSituació values, trimmed and uppercased, so ' pend ', 'Pend' and
    ''' 'PEND' collapse into one 'PEND'; in Jet SQL, &amp; '' turns Null into an empty string, so
    ''' null situations appear as one "" entry.
    ''' </summary>
    Public Function VencimCobrSituacions() As String()
        Dim _situació() As String = Nothing
        Dim _i% = 0
        ' Set before the Try so that an exception, or an empty table, leaves the function
        ' returning Nothing rather than an empty array.
        VencimCobrSituacions = _situació
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "Select Trim(UCase(VenCobSituació & '')) as xSituació From VencimCobr Group By Trim(UCase(VenCobSituació & ''))"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                ' Sized from the row count, so the counter _i reaches exactly Rows.Count after the
                ' loop and no slot is left unfilled.
                ReDim _situació(_Tbl.Rows.Count - 1)
                For Each _Lin As DataRow In _Tbl.Rows
                    _situació(_i) = _Lin.Item("xSituació")
                    _i += 1
                Next
            End If
            VencimCobrSituacions = _situació
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            ' IIf picks the message language from Idioma; the table name and path are appended in
            ' either case.
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'VencimCobr' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function
#End Region

#Region "Venciments vist per Pagaments"
    ''' <summary>
    ''' Returns each distinct VenPagBanc once, in the order the GROUP BY yields them, or Nothing
    ''' when the table is empty or the query fails.
    ''' </summary>
    Public Function VencimPagaBancs() As String()
        Dim _bancs() As String = Nothing
        Dim _i% = 0
        VencimPagaBancs = _bancs
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "Select VenPagBanc from VencimPaga Group By VenPagBanc"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                ReDim _bancs(_Tbl.Rows.Count - 1)
                For Each _Lin As DataRow In _Tbl.Rows
                    ' Concatenating with "" makes a DBNull bank come out as an empty string
                    ' instead of raising a cast error.
                    _bancs(_i) = _Lin.Item("VenPagBanc") & ""
                    _i += 1
                Next
            End If
            VencimPagaBancs = _bancs
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'VencimPaga' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns {lowest, highest} VenPagId as Long; {0, 0} remains when the table has no rows (both
    ''' aggregates DBNull) or the query fails.
    ''' </summary>
    Public Function VencimPagaMinMaxId() As Long()
        Dim _Ids() As Long = New Long() {0, 0}
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "SELECT Min(VenPagId) AS xMin, Max(VenPagId) as xMax FROM VencimPaga"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                Dim _Lin As DataRow = _Tbl.Rows.Item(0)
                If IsDBNull(_Lin.Item("xMin")) = False Then _Ids(0) = _Lin.Item("xMin")
                If IsDBNull(_Lin.Item("xMax")) = False Then _Ids(1) = _Lin.Item("xMax")
            End If
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show("ERROR buscant el primer i últim venciment de la Taula 'VencimPaga' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
        Return _Ids
    End Function
    ''' <summary>
    ''' Same scheme as VencimCobrMinMaxVencim, applied to VenPagVenciment in VencimPaga.
    ''' </summary>
    Public Function VencimPagaMinMaxVencim() As DateTime()
        Dim _Dates() As DateTime = New DateTime() {#12:00:00 AM#, #12:00:00 AM#}
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "SELECT Min(VenPagVenciment) AS xMin, Max(VenPagVenciment) as xMax FROM VencimPaga"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                Dim _Lin As DataRow = _Tbl.Rows.Item(0)
                If IsDBNull(_Lin.Item("xMin")) = False Then _Dates(0) = _Lin.Item("xMin")
                If IsDBNull(_Lin.Item("xMax")) = False Then _Dates(1) = _Lin.Item("xMax")
            End If
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show("ERROR buscant el primer i últim venciment de la Taula 'VencimPaga' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
        Return _Dates
    End Function

    ''' <summary>
    ''' Same grouping as VencimCobrSituacions, applied to VenPagSituació; Nothing is returned for an
    ''' empty table or on error.
    ''' </summary>
    Public Function VencimPagaSituacions() As String()
        Dim _situació() As String = Nothing
        Dim _i% = 0
        VencimPagaSituacions = _situació
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "Select Trim(UCase(VenPagSituació & '')) as xSituació From VencimPaga Group By Trim(UCase(VenPagSituació & ''))"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                ReDim _situació(_Tbl.Rows.Count - 1)
                For Each _Lin As DataRow In _Tbl.Rows
                    ' No null check is needed here because the SQL has already replaced Null with
                    ' an empty string.
                    _situació(_i) = _Lin.Item("xSituació")
                    _i += 1
                Next
            End If
            VencimPagaSituacions = _situació
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(IIf(Idioma = "ES", "ERROR leyendo la tabla", "ERROR llegint la taula") & " 'VencimPaga' de " & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function
#End Region

#Region "Xecs"
    ''' <summary>
    ''' Distinct, trimmed and uppercased XecSituació values from ccXecs, built exactly like the
    ''' due-date situation lists.
    ''' </summary>
    Public Function XecsSituacions() As String()
        Dim _situació() As String = Nothing
        Dim _i% = 0
        XecsSituacions = _situació
        Try
            'Obrir connexió
            Using _Cnn As New OleDbConnection(CadenaConnexió)
            _Cnn.Open()
            'Definir l*'ordre
            Dim sSql$ = "Select Trim(UCase(XecSituació & '')) as xSituació From ccXecs Group By Trim(UCase(XecSituació & ''))"
            Dim _Cmd As New OleDb.OleDbDataAdapter(sSql, _Cnn)
            Dim _Tbl As New DataTable
            _Cmd.Fill(_Tbl)
            If _Tbl.Rows.Count > 0 Then
                ReDim _situació(_Tbl.Rows.Count - 1)
                For Each _Lin As DataRow In _Tbl.Rows
                    _situació(_i) = _Lin.Item("xSituació")
                    _i += 1
                Next
            End If
            XecsSituacions = _situació
            'Tancar connexió
            _Tbl.Dispose()
            _Cmd.Dispose()
            _Cnn.Close()
            _Cnn.Dispose()
            End Using
        Catch ex As Exception
            ' This message identifies the function by name instead of the table and does not
            ' depend on Idioma.
            MessageBox.Show("XecsSituacions" & fCR(1) & Camí & fCR(2) & ex.Message)
        End Try
    End Function
#End Region

End Class
