' Stand-in for the Crystal Reports in-process report application server (CrystalDecisions.ReportAppServer),
' which can't be had here. It holds a report's groups; a report file the stand-in reads has none.
Namespace Global.CrystalDecisions.ReportAppServer.ClientDoc

    Public Class ISCDReportClientDocument
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property DataDefController As DataDefController

        Public Sub New()
            _DataDefController = New DataDefController(Me)
        End Sub
    End Class

    Public Class DataDefinition
        Public ReadOnly Property Groups As New List(Of Group)
    End Class

    Public Class Group
        Public Property ConditionField As String = ""
    End Class

    Public Class DataDefController
        Public ReadOnly Property GroupController As GroupController
        Public Sub New(ByVal doc As ISCDReportClientDocument)
            _GroupController = New GroupController(doc)
        End Sub
    End Class

    Public Class GroupController
        Private ReadOnly mDoc As ISCDReportClientDocument
        Public Sub New(ByVal doc As ISCDReportClientDocument)
            mDoc = doc
        End Sub
        Public Sub Remove(ByVal group As Group)
            If Not mDoc.DataDefinition.Groups.Remove(group) Then Throw New ArgumentException("The group is not in the report.")
        End Sub
    End Class

End Namespace

' Stand-in for CrystalDecisions.ReportSource, imported by one form: what a viewer can take as its source.
Namespace Global.CrystalDecisions.ReportSource
    Public Interface IReportSource
    End Interface
End Namespace
