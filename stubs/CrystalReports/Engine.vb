' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine), which can't be had
' here. It renders nothing of the .rpt: a ReportDocument keeps the file's path and what the program
' hands it (logon, parameters, sort fields, selection formula). Having no report definition, its
' tables, fields, parameters and sort fields come into being when the program first names them.
' Export writes the same listing the viewer shows, as plain text.
Imports System.IO
Imports CrystalDecisions.Shared

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IDisposable, Global.CrystalDecisions.ReportSource.IReportSource

        Public ReadOnly Property FileName As String = ""
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property ReportClientDocument As New Global.CrystalDecisions.ReportAppServer.ClientDoc.ISCDReportClientDocument
        Private mDataSource As Object
        Private mLoaded As Boolean

        Public Sub Load(ByVal filename As String)
            If Not File.Exists(filename) Then Throw New LoadSaveReportException("Invalid report file path.")
            _FileName = Path.GetFullPath(filename)
            _Database = New Database
            _DataDefinition = New DataDefinition
            mDataSource = Nothing
            mLoaded = True
        End Sub

        Public Sub SetDataSource(ByVal dataSource As Object)
            CheckLoaded()
            mDataSource = dataSource
        End Sub

        ''' <summary>
        ''' ExportFormatType is ignored in this stub, which always writes the plain-text listing,
        ''' whereas Crystal Reports renders the report in the format asked for, such as PDF or
        ''' Excel.
        ''' </summary>
        Public Sub Export(ByVal options As ExportOptions)
            CheckLoaded()
            If options.ExportDestinationType <> ExportDestinationType.DiskFile OrElse Not TypeOf options.ExportDestinationOptions Is DiskFileDestinationOptions Then
                Throw New ArgumentException("Invalid export options.")
            End If
            File.WriteAllText(CType(options.ExportDestinationOptions, DiskFileDestinationOptions).DiskFileName, Listing())
        End Sub

        Public Sub Close()
            mLoaded = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Sub CheckLoaded()
            If Not mLoaded Then Throw New LoadSaveReportException("Load report failed.")
        End Sub

        ''' <summary>The text the viewer shows and an export writes.</summary>
        Public Function Listing() As String
            CheckLoaded()
            Dim s As New Text.StringBuilder
            s.AppendLine("Report: " & Path.GetFileName(FileName))
            s.AppendLine("File: " & FileName)
            For Each t As Table In Database.Tables
                s.AppendLine("Table " & t.Name & ": database " & t.LogOnInfo.ConnectionInfo.DatabaseName)
            Next
            For Each p As ParameterFieldDefinition In DataDefinition.ParameterFields
                For Each v As ParameterValue In p.CurrentValues
                    s.AppendLine("Parameter " & p.Name & " = " & Format(CType(v, ParameterDiscreteValue).Value))
                Next
            Next
            For i As Integer = 0 To DataDefinition.SortFields.Count - 1
                Dim f As SortField = DataDefinition.SortFields(i)
                If f.Field IsNot Nothing Then s.AppendLine("Sort " & i & ": " & f.Field.Name & " " & f.SortDirection.ToString)
            Next
            If DataDefinition.RecordSelectionFormula <> "" Then s.AppendLine("Selection: " & DataDefinition.RecordSelectionFormula)
            If mDataSource IsNot Nothing Then s.AppendLine("Data source: " & mDataSource.ToString)
            Return s.ToString
        End Function

        Private Shared Function Format(ByVal v As Object) As String
            If v Is Nothing Then Return "(null)"
            Return v.ToString & " (" & v.GetType.Name & ")"
        End Function

    End Class

    Public Class LoadSaveReportException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Table
            Get
                Dim t As Table = Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If t Is Nothing Then
                    t = New Table(name)
                    Add(t)
                End If
                Return t
            End Get
        End Property
    End Class

    Public Class Table
        Public ReadOnly Property Name As String
        Public ReadOnly Property LogOnInfo As New TableLogOnInfo
        Public ReadOnly Property Fields As New DatabaseFieldDefinitions(Me)

        Public Sub New(ByVal name As String)
            _Name = name
        End Sub

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            _LogOnInfo = logOnInfo
        End Sub
    End Class

    Public Class FieldDefinition
        Public ReadOnly Property Name As String
        Public Sub New(ByVal name As String)
            _Name = name
        End Sub
    End Class

    Public Class DatabaseFieldDefinitions
        Inherits List(Of FieldDefinition)
        Private ReadOnly mTable As Table

        Public Sub New(ByVal table As Table)
            mTable = table
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As FieldDefinition
            Get
                Dim f As FieldDefinition = Find(Function(x) x.Name = mTable.Name & "." & name)
                If f Is Nothing Then
                    f = New FieldDefinition(mTable.Name & "." & name)
                    Add(f)
                End If
                Return f
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
        Public ReadOnly Property SortFields As New SortFields
        Public Property RecordSelectionFormula As String = ""
    End Class

    Public Class SortField
        Public Property Field As FieldDefinition
        Public Property SortDirection As SortDirection
    End Class

    Public Class SortFields
        Inherits List(Of SortField)

        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As SortField
            Get
                While Count <= index
                    Add(New SortField)
                End While
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Public ReadOnly Property Name As String
        Public ReadOnly Property CurrentValues As New ParameterValues

        Public Sub New(ByVal name As String)
            _Name = name
        End Sub

        Public Sub ApplyCurrentValues(ByVal values As ParameterValues)
            If values IsNot _CurrentValues Then
                _CurrentValues.Clear()
                _CurrentValues.AddRange(values)
            End If
        End Sub
    End Class

    Public Class ParameterFieldDefinitions
        Inherits List(Of ParameterFieldDefinition)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                Dim p As ParameterFieldDefinition = Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then
                    p = New ParameterFieldDefinition(name)
                    Add(p)
                End If
                Return p
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        ''' <summary>
        ''' Sections stay empty in this stub, since no .rpt is read, whereas in Crystal Reports they
        ''' hold the report's sections and their objects.
        ''' </summary>
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As New List(Of ReportObject)
    End Class

    Public Class ReportObject
        Public Property Name As String = ""
        Public Overridable ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.FieldObject
            End Get
        End Property
    End Class

    Public Class SubreportObject
        Inherits ReportObject
        Public Property SubreportName As String = ""
        Private ReadOnly mSubreport As New ReportDocument

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.SubreportObject
            End Get
        End Property

        ''' <summary>
        ''' The name is ignored here: the same never-loaded ReportDocument comes back each time, so
        ''' SetDataSource or Export on it throws, whereas Crystal Reports opens the named subreport.
        ''' </summary>
        Public Function OpenSubreport(ByVal name As String) As ReportDocument
            Return mSubreport
        End Function
    End Class

End Namespace
