<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesImportarDePGC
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
        Me.lblPlaGeneralComptable = New System.Windows.Forms.Label
        Me.comboPGC = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.comboNivellsZ = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.lblNoImportableText = New System.Windows.Forms.Label
        Me.lblNoImportableColor = New System.Windows.Forms.Label
        Me.grpSelecció = New System.Windows.Forms.GroupBox
        Me.btnCap = New System.Windows.Forms.Button
        Me.btnTots = New System.Windows.Forms.Button
        Me.btnImportar = New System.Windows.Forms.Button
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelecció.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPlaGeneralComptable
        '
        Me.lblPlaGeneralComptable.ForeColor = System.Drawing.Color.Navy
        Me.lblPlaGeneralComptable.Location = New System.Drawing.Point(12, 9)
        Me.lblPlaGeneralComptable.Name = "lblPlaGeneralComptable"
        Me.lblPlaGeneralComptable.Size = New System.Drawing.Size(287, 17)
        Me.lblPlaGeneralComptable.TabIndex = 0
        Me.lblPlaGeneralComptable.Tag = "3040.102"
        Me.lblPlaGeneralComptable.Text = "Pla General de Comptabilitat de referència"
        Me.lblPlaGeneralComptable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboPGC
        '
        Me.comboPGC.FormattingEnabled = True
        Me.comboPGC.Location = New System.Drawing.Point(305, 6)
        Me.comboPGC.Name = "comboPGC"
        Me.comboPGC.Size = New System.Drawing.Size(109, 21)
        Me.comboPGC.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(346, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Tag = "37"
        Me.Label6.Text = "dígits"
        '
        'comboNivellsZ
        '
        Me.comboNivellsZ.FormattingEnabled = True
        Me.comboNivellsZ.Location = New System.Drawing.Point(305, 33)
        Me.comboNivellsZ.Name = "comboNivellsZ"
        Me.comboNivellsZ.Size = New System.Drawing.Size(36, 21)
        Me.comboNivellsZ.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(168, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Tag = "3050.403"
        Me.Label4.Text = "Mostrar els comptes fins a "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV1
        '
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(6, 94)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(773, 441)
        Me.DGV1.TabIndex = 8
        '
        'lblNoImportableText
        '
        Me.lblNoImportableText.AutoSize = True
        Me.lblNoImportableText.Location = New System.Drawing.Point(76, 78)
        Me.lblNoImportableText.Name = "lblNoImportableText"
        Me.lblNoImportableText.Size = New System.Drawing.Size(241, 13)
        Me.lblNoImportableText.TabIndex = 7
        Me.lblNoImportableText.Tag = "3050.411"
        Me.lblNoImportableText.Text = "Compte no importable. Dígits comptab. actual: #1"
        '
        'lblNoImportableColor
        '
        Me.lblNoImportableColor.BackColor = System.Drawing.Color.Yellow
        Me.lblNoImportableColor.Location = New System.Drawing.Point(10, 77)
        Me.lblNoImportableColor.Name = "lblNoImportableColor"
        Me.lblNoImportableColor.Size = New System.Drawing.Size(66, 13)
        Me.lblNoImportableColor.TabIndex = 6
        '
        'grpSelecció
        '
        Me.grpSelecció.Controls.Add(Me.btnCap)
        Me.grpSelecció.Controls.Add(Me.btnTots)
        Me.grpSelecció.Location = New System.Drawing.Point(394, 39)
        Me.grpSelecció.Name = "grpSelecció"
        Me.grpSelecció.Size = New System.Drawing.Size(207, 51)
        Me.grpSelecció.TabIndex = 5
        Me.grpSelecció.TabStop = False
        Me.grpSelecció.Tag = "3050.405"
        Me.grpSelecció.Text = "Selecció dels comptes a importar :"
        '
        'btnCap
        '
        Me.btnCap.Location = New System.Drawing.Point(111, 21)
        Me.btnCap.Name = "btnCap"
        Me.btnCap.Size = New System.Drawing.Size(83, 21)
        Me.btnCap.TabIndex = 1
        Me.btnCap.Tag = "112"
        Me.btnCap.Text = "Cap"
        Me.btnCap.UseVisualStyleBackColor = True
        '
        'btnTots
        '
        Me.btnTots.BackColor = System.Drawing.Color.Silver
        Me.btnTots.Location = New System.Drawing.Point(10, 21)
        Me.btnTots.Name = "btnTots"
        Me.btnTots.Size = New System.Drawing.Size(83, 21)
        Me.btnTots.TabIndex = 0
        Me.btnTots.Tag = "113"
        Me.btnTots.Text = "Tots"
        Me.btnTots.UseVisualStyleBackColor = False
        '
        'btnImportar
        '
        Me.btnImportar.BackColor = System.Drawing.Color.SpringGreen
        Me.btnImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportar.Location = New System.Drawing.Point(663, 39)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(109, 42)
        Me.btnImportar.TabIndex = 9
        Me.btnImportar.Tag = ""
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 540)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(17, 15)
        Me.lblProcésEnCurs.TabIndex = 10
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmComptesImportarDePGC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.grpSelecció)
        Me.Controls.Add(Me.lblNoImportableColor)
        Me.Controls.Add(Me.lblNoImportableText)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.comboNivellsZ)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblPlaGeneralComptable)
        Me.Controls.Add(Me.comboPGC)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmComptesImportarDePGC"
        Me.Tag = "3050.402"
        Me.Text = "Importació massiva de comptes del Pla General Comptable oficial"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelecció.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPlaGeneralComptable As System.Windows.Forms.Label
    Friend WithEvents comboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents comboNivellsZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblNoImportableText As System.Windows.Forms.Label
    Friend WithEvents lblNoImportableColor As System.Windows.Forms.Label
    Friend WithEvents grpSelecció As System.Windows.Forms.GroupBox
    Friend WithEvents btnCap As System.Windows.Forms.Button
    Friend WithEvents btnTots As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
