' Stand-in for the Crystal Reports runtime (CrystalDecisions.Shared), which can't be had here.
' It renders nothing: it only holds the values the programs hand to a report.
Namespace Global.CrystalDecisions.Shared

    Public Enum ReportObjectKind
        FieldObject
        TextObject
        SubreportObject
    End Enum

    Public Enum SortDirection
        AscendingOrder
        DescendingOrder
    End Enum

    Public Enum ExportFormatType
        NoFormat
        PortableDocFormat
        Excel
        ExcelRecord
        ExcelWorkbook
        WordForWindows
        EditableRTF
    End Enum

    Public Enum ExportDestinationType
        NoDestination
        DiskFile
    End Enum

    ''' <summary>
    ''' Only DatabaseName and Password are kept in this stub, whereas the Crystal Reports
    ''' ConnectionInfo also carries the server name, user ID and integrated-security setting.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property DatabaseName As String = ""
        Public Property Password As String = ""
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo As New ConnectionInfo
    End Class

    Public Class TableLogOnInfos
        Inherits List(Of TableLogOnInfo)
    End Class

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterValue)
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    Public Class ExportOptions
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportDestinationOptions As Object

        Public Shared Function CreateDiskFileDestinationOptions() As DiskFileDestinationOptions
            Return New DiskFileDestinationOptions
        End Function
    End Class

End Namespace
