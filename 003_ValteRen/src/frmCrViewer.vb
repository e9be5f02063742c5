''' <summary>
''' Shows a Crystal Reports document held in the public mCryRpt field, which code outside this class
''' can set or load before the form is shown. Menu items export that report to a file the user
''' picks, through one shared export routine. The window's position and size are read from stored
''' settings on load and written back on close, both under the form's Name. Closing the form also
''' releases the report, and in one menu and command-line state it ends the whole application.
''' </summary>
Public Class frmCrViewer

    Public mCryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim mPrimeraActivació As Boolean

    Private Sub frmCRViewer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If mPrimeraActivació Then mPrimeraActivació = False

    End Sub

    Private Sub frmCrViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Geometry is stored under Me.Name, the same key that Load reads, so the next opening
        ' restores this size and place.
        Call FormSettingsDesar(Me.Name, Me.Left, Me.Top, Me.Width, Me.Height)

        ' The report document is released on every close, including a close started by Escape.
        mCryRpt.Close()
        mCryRpt.Dispose()

        ' Only when this menu item is checked and pbComLinArgOpció1 is non-empty does closing the
        ' viewer end the application, with pbTancarSenseCondicions set to True first.
        If pbfrmMenúGeneral.mnuLlistatsBalançosEstructuratsCost.Checked Then
            If pbComLinArgOpció1 <> "" Then
                pbTancarSenseCondicions = True

                Application.Exit()
            End If
        End If

    End Sub

    Private Sub frmCrViewer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape goes through the normal close path, so FormClosing still saves geometry and
        ' releases the report.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frmCrViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Top and Left pass three quarters of the screen extent as their last argument (pbYmax
        ' 1000 gives 750), while Width and Height pass 800 and 600 and the full extent.
        Me.Top = FormSettingTop(Me.Name, 10, 0, pbYmax * 0.75)
        Me.Left = FormSettingLeft(Me.Name, 10, 0, pbXmax * 0.75)
        Me.Width = FormSettingWidth(Me.Name, 10, 800, pbXmax)
        Me.Height = FormSettingHeight(Me.Name, 10, 600, pbYmax)

    End Sub

    ''' <summary>
    ''' Each export menu item only picks a Crystal format type; all file handling happens in
    ''' zExporta.
    ''' </summary>
    Private Sub mnuExportPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportPDF.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)

    End Sub

    Private Sub mnuExportExcel2003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportExcel2003.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.Excel)

    End Sub

    Private Sub mnuExportExcel2003DataOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportExcel2003DataOnly.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.ExcelRecord)

    End Sub

    Private Sub mnuExportExcel2007DataOnly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExportExcel2007DataOnly.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.ExcelWorkbook)

    End Sub

    Private Sub mnuExportWordDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportWordDoc.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.WordForWindows)

    End Sub

    Private Sub mnuExportWordRtf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportWordRtf.Click

        zExporta(CrystalDecisions.Shared.ExportFormatType.EditableRTF)

    End Sub

    ''' <summary>
    ''' Maps the format to a file extension and filter label, asks for a target file, exports
    ''' mCryRpt to it, then hands the path to ObrirAmbElSistema.
    ''' </summary>
    Private Sub zExporta(ByVal xFormat As String)

        Dim mExt As String
        Dim mTipus As String

        Dim xExportOptions As CrystalDecisions.Shared.ExportOptions
        Dim xDiskFileDestinationOptions As CrystalDecisions.Shared.DiskFileDestinationOptions

        Try


            mExt = ""
            mTipus = ""

            ' For ExcelWorkbook this gives the filter "Microsoft Excel (2007) files
            ' (*.xlsx)|*.xlsx" and the default name "GemExport.xlsx". Both Excel 97-2003 variants
            ' share "xls".
            Select Case xFormat
                Case CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                    mExt = "pdf"
                    mTipus = "PDF"

                Case CrystalDecisions.Shared.ExportFormatType.Excel
                    mExt = "xls"
                    mTipus = "Microsoft Excel (97-2003)"

                Case CrystalDecisions.Shared.ExportFormatType.ExcelRecord
                    mExt = "xls"
                    mTipus = "Microsoft Excel (97-2003)"

                Case CrystalDecisions.Shared.ExportFormatType.ExcelWorkbook
                    mExt = "xlsx"
                    mTipus = "Microsoft Excel (2007)"


                Case CrystalDecisions.Shared.ExportFormatType.WordForWindows
                    mExt = "doc"
                    mTipus = "Microsoft Word (97-2003)"

                Case CrystalDecisions.Shared.ExportFormatType.EditableRTF
                    mExt = "rtf"
                    mTipus = "Rich Text Format"

            End Select

            With SaveFileDialog1
                .RestoreDirectory = True
                .DefaultExt = mExt
                .Filter = mTipus & " files (*." & mExt & ")|*." & mExt
                .FileName = "GemExport." & mExt
                ' A cancelled dialog leaves before the wait cursor is set, so there is nothing to
                ' restore.
                If .ShowDialog <> DialogResult.OK Then Exit Sub
            End With

            xExportOptions = New CrystalDecisions.Shared.ExportOptions
            xDiskFileDestinationOptions = CrystalDecisions.Shared.ExportOptions.CreateDiskFileDestinationOptions

            Me.Cursor = Cursors.WaitCursor

            xExportOptions.ExportFormatType = xFormat
            xExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile

            xDiskFileDestinationOptions.DiskFileName = SaveFileDialog1.FileName
            xExportOptions.ExportDestinationOptions = xDiskFileDestinationOptions

            ' A failed export jumps to Catch, which resets the cursor and shows the message. The
            ' file is then not opened.
            mCryRpt.Export(xExportOptions)

            Me.Cursor = Cursors.Default

            ObrirAmbElSistema(xDiskFileDestinationOptions.DiskFileName)

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)

        End Try

    End Sub

End Class
