<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrViewer))
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportExcel2003 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportExcel2003DataOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportExcel2007DataOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportWordDoc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportWordRtf = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 24)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(767, 466)
        Me.CrystalReportViewer1.TabIndex = 2
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportPDF, Me.mnuExportExcel, Me.mnuExportWord})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(767, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuExportPDF
        '
        Me.mnuExportPDF.Image = CType(resources.GetObject("mnuExportPDF.Image"), System.Drawing.Image)
        Me.mnuExportPDF.Name = "mnuExportPDF"
        Me.mnuExportPDF.Size = New System.Drawing.Size(102, 20)
        Me.mnuExportPDF.Text = "Exportar PDF"
        '
        'mnuExportExcel
        '
        Me.mnuExportExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportExcel2003, Me.mnuExportExcel2003DataOnly, Me.mnuExportExcel2007DataOnly})
        Me.mnuExportExcel.Image = CType(resources.GetObject("mnuExportExcel.Image"), System.Drawing.Image)
        Me.mnuExportExcel.Name = "mnuExportExcel"
        Me.mnuExportExcel.Size = New System.Drawing.Size(107, 20)
        Me.mnuExportExcel.Text = "Exportar Excel"
        '
        'mnuExportExcel2003
        '
        Me.mnuExportExcel2003.Name = "mnuExportExcel2003"
        Me.mnuExportExcel2003.Size = New System.Drawing.Size(234, 22)
        Me.mnuExportExcel2003.Text = "Excel (.xls  97-2003)"
        '
        'mnuExportExcel2003DataOnly
        '
        Me.mnuExportExcel2003DataOnly.Name = "mnuExportExcel2003DataOnly"
        Me.mnuExportExcel2003DataOnly.Size = New System.Drawing.Size(234, 22)
        Me.mnuExportExcel2003DataOnly.Text = "Excel (.xls  97-2003  sólo datos)"
        '
        'mnuExportExcel2007DataOnly
        '
        Me.mnuExportExcel2007DataOnly.Name = "mnuExportExcel2007DataOnly"
        Me.mnuExportExcel2007DataOnly.Size = New System.Drawing.Size(234, 22)
        Me.mnuExportExcel2007DataOnly.Text = "Excel (.xlsx 2007  sólo datos)"
        '
        'mnuExportWord
        '
        Me.mnuExportWord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportWordDoc, Me.mnuExportWordRtf})
        Me.mnuExportWord.Image = CType(resources.GetObject("mnuExportWord.Image"), System.Drawing.Image)
        Me.mnuExportWord.Name = "mnuExportWord"
        Me.mnuExportWord.Size = New System.Drawing.Size(110, 20)
        Me.mnuExportWord.Text = "Exportar Word"
        '
        'mnuExportWordDoc
        '
        Me.mnuExportWordDoc.Name = "mnuExportWordDoc"
        Me.mnuExportWordDoc.Size = New System.Drawing.Size(209, 22)
        Me.mnuExportWordDoc.Text = "Word for Windows (DOC)"
        '
        'mnuExportWordRtf
        '
        Me.mnuExportWordRtf.Name = "mnuExportWordRtf"
        Me.mnuExportWordRtf.Size = New System.Drawing.Size(209, 22)
        Me.mnuExportWordRtf.Text = "Rich Text Format (RTF)"
        '
        'frmCrViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 490)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCrViewer"
        Me.Text = "frmCrViewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuExportPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportExcel2003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportExcel2003DataOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuExportWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportWordDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportWordRtf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportExcel2007DataOnly As System.Windows.Forms.ToolStripMenuItem
End Class
