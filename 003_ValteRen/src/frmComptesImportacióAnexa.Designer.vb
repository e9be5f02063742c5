<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesImportacióAnexa
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptesImportacióAnexa))
        Me.grpSelecció = New System.Windows.Forms.GroupBox()
        Me.btnCap = New System.Windows.Forms.Button()
        Me.btnTots = New System.Windows.Forms.Button()
        Me.lblNoImportableColor = New System.Windows.Forms.Label()
        Me.lblNoImportableText = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.grpAnexa = New System.Windows.Forms.GroupBox()
        Me.btnTriaCarpeta = New System.Windows.Forms.Button()
        Me.txtAnexa = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grpSelecció.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAnexa.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSelecció
        '
        Me.grpSelecció.Controls.Add(Me.btnCap)
        Me.grpSelecció.Controls.Add(Me.btnTots)
        Me.grpSelecció.Location = New System.Drawing.Point(364, 62)
        Me.grpSelecció.Name = "grpSelecció"
        Me.grpSelecció.Size = New System.Drawing.Size(207, 51)
        Me.grpSelecció.TabIndex = 16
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
        'lblNoImportableColor
        '
        Me.lblNoImportableColor.BackColor = System.Drawing.Color.Yellow
        Me.lblNoImportableColor.Location = New System.Drawing.Point(10, 78)
        Me.lblNoImportableColor.Name = "lblNoImportableColor"
        Me.lblNoImportableColor.Size = New System.Drawing.Size(54, 13)
        Me.lblNoImportableColor.TabIndex = 17
        '
        'lblNoImportableText
        '
        Me.lblNoImportableText.AutoSize = True
        Me.lblNoImportableText.Location = New System.Drawing.Point(66, 78)
        Me.lblNoImportableText.Name = "lblNoImportableText"
        Me.lblNoImportableText.Size = New System.Drawing.Size(241, 13)
        Me.lblNoImportableText.TabIndex = 18
        Me.lblNoImportableText.Tag = "3050.411"
        Me.lblNoImportableText.Text = "Compte no importable. Dígits comptab. actual: #1"
        '
        'DGV1
        '
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(6, 114)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(773, 422)
        Me.DGV1.TabIndex = 19
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 541)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(17, 15)
        Me.lblProcésEnCurs.TabIndex = 21
        Me.lblProcésEnCurs.Text = "--"
        '
        'btnImportar
        '
        Me.btnImportar.BackColor = System.Drawing.Color.SpringGreen
        Me.btnImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportar.Location = New System.Drawing.Point(663, 64)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(109, 42)
        Me.btnImportar.TabIndex = 20
        Me.btnImportar.Tag = ""
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = False
        '
        'grpAnexa
        '
        Me.grpAnexa.Controls.Add(Me.btnTriaCarpeta)
        Me.grpAnexa.Controls.Add(Me.txtAnexa)
        Me.grpAnexa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnexa.Location = New System.Drawing.Point(2, 0)
        Me.grpAnexa.Name = "grpAnexa"
        Me.grpAnexa.Size = New System.Drawing.Size(770, 60)
        Me.grpAnexa.TabIndex = 22
        Me.grpAnexa.TabStop = False
        Me.grpAnexa.Tag = "5602"
        Me.grpAnexa.Text = "Comptabilitat orígen de les dades a anexionar :"
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"), System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(739, 21)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 0
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = True
        '
        'txtAnexa
        '
        Me.txtAnexa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnexa.Location = New System.Drawing.Point(13, 22)
        Me.txtAnexa.Name = "txtAnexa"
        Me.txtAnexa.ReadOnly = True
        Me.txtAnexa.Size = New System.Drawing.Size(720, 20)
        Me.txtAnexa.TabIndex = 150
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmComptesImportacióAnexa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.grpAnexa)
        Me.Controls.Add(Me.grpSelecció)
        Me.Controls.Add(Me.lblNoImportableColor)
        Me.Controls.Add(Me.lblNoImportableText)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnImportar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmComptesImportacióAnexa"
        Me.Tag = "3050.452"
        Me.Text = "Importació massiva de comptes d'una altra comptabilitat existent"
        Me.grpSelecció.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAnexa.ResumeLayout(False)
        Me.grpAnexa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpSelecció As System.Windows.Forms.GroupBox
    Friend WithEvents btnCap As System.Windows.Forms.Button
    Friend WithEvents btnTots As System.Windows.Forms.Button
    Friend WithEvents lblNoImportableColor As System.Windows.Forms.Label
    Friend WithEvents lblNoImportableText As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents grpAnexa As System.Windows.Forms.GroupBox
    Friend WithEvents btnTriaCarpeta As System.Windows.Forms.Button
    Friend WithEvents txtAnexa As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
