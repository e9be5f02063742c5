' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms), which can't be had
' here. It renders nothing of the report: it shows the report's file name and the parameter values the
' program gave it, as the listing of the stand-in ReportDocument.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
        GroupTree
        ParameterPanel
        DocumentMap
    End Enum

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly mText As New System.Windows.Forms.Label With {
            .AutoSize = True, .Location = New System.Drawing.Point(8, 8),
            .Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 10)}
        Private mReportSource As Object

        Public Sub New()
            AutoScroll = True
            BackColor = System.Drawing.Color.White
            Controls.Add(mText)
        End Sub

        Public Property ActiveViewIndex As Integer = -1
        Public Property ShowRefreshButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.GroupTree

        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                ShowReport()
            End Set
        End Property

        ''' <summary>The text the viewer shows.</summary>
        Public ReadOnly Property ReportText As String
            Get
                Return mText.Text
            End Get
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            Dim rpt = TryCast(mReportSource, ReportDocument)
            If rpt Is Nothing AndAlso TypeOf mReportSource Is String Then
                rpt = New ReportDocument
                rpt.Load(mReportSource)
                mReportSource = rpt
            End If
            mText.Text = If(rpt Is Nothing, "", rpt.Listing())
        End Sub

    End Class

End Namespace
