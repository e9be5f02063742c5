<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCanviCodiComptesExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCanviCodiComptesExcel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtColCodiNou = New System.Windows.Forms.TextBox()
        Me.txtColCodiAntic = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grpDadesFull = New System.Windows.Forms.GroupBox()
        Me.grpColsAssent = New System.Windows.Forms.GroupBox()
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.txtFilaÚltim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFilaPrimer = New System.Windows.Forms.TextBox()
        Me.btnLlegir = New System.Windows.Forms.Button()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.txtArxiutxtCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboFulls = New System.Windows.Forms.ComboBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnProcessar = New System.Windows.Forms.Button()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grpDadesFull.SuspendLayout()
        Me.grpColsAssent.SuspendLayout()
        Me.grpFiles.SuspendLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtColCodiNou
        '
        Me.txtColCodiNou.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCodiNou.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCodiNou.Location = New System.Drawing.Point(137, 32)
        Me.txtColCodiNou.MaxLength = 2
        Me.txtColCodiNou.Name = "txtColCodiNou"
        Me.txtColCodiNou.Size = New System.Drawing.Size(22, 20)
        Me.txtColCodiNou.TabIndex = 3
        Me.txtColCodiNou.Text = "B"
        Me.txtColCodiNou.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColCodiAntic
        '
        Me.txtColCodiAntic.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCodiAntic.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCodiAntic.Location = New System.Drawing.Point(137, 12)
        Me.txtColCodiAntic.MaxLength = 2
        Me.txtColCodiAntic.Name = "txtColCodiAntic"
        Me.txtColCodiAntic.Size = New System.Drawing.Size(22, 20)
        Me.txtColCodiAntic.TabIndex = 1
        Me.txtColCodiAntic.Text = "AA"
        Me.txtColCodiAntic.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = "Codi compte NOU{ES}Código cuenta NUEVO"
        Me.Label6.Text = "Codi compte NOU"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "Codi compte ANTIC{ES}Código cuenta ANTIGUO"
        Me.Label7.Text = "Codi compte ANTIC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpDadesFull
        '
        Me.grpDadesFull.Controls.Add(Me.grpColsAssent)
        Me.grpDadesFull.Controls.Add(Me.grpFiles)
        Me.grpDadesFull.Controls.Add(Me.btnLlegir)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDadesFull.Location = New System.Drawing.Point(3, 55)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(200, 441)
        Me.grpDadesFull.TabIndex = 148
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Ubicació de dades al full Excel{ES}Ubicación de datos en la hoja Excel"
        Me.grpDadesFull.Text = "Ubicació de dades al full Excel"
        '
        'grpColsAssent
        '
        Me.grpColsAssent.Controls.Add(Me.txtColCodiNou)
        Me.grpColsAssent.Controls.Add(Me.txtColCodiAntic)
        Me.grpColsAssent.Controls.Add(Me.Label6)
        Me.grpColsAssent.Controls.Add(Me.Label7)
        Me.grpColsAssent.ForeColor = System.Drawing.Color.Navy
        Me.grpColsAssent.Location = New System.Drawing.Point(11, 77)
        Me.grpColsAssent.Name = "grpColsAssent"
        Me.grpColsAssent.Size = New System.Drawing.Size(174, 322)
        Me.grpColsAssent.TabIndex = 1
        Me.grpColsAssent.TabStop = False
        Me.grpColsAssent.Tag = "Columnes   ( A - ZZ ){ES}Columnas   ( A - ZZ )"
        Me.grpColsAssent.Text = "Columnes   ( A - ZZ )"
        '
        'grpFiles
        '
        Me.grpFiles.Controls.Add(Me.txtFilaÚltim)
        Me.grpFiles.Controls.Add(Me.Label4)
        Me.grpFiles.Controls.Add(Me.Label5)
        Me.grpFiles.Controls.Add(Me.txtFilaPrimer)
        Me.grpFiles.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grpFiles.Location = New System.Drawing.Point(11, 19)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(174, 57)
        Me.grpFiles.TabIndex = 0
        Me.grpFiles.TabStop = False
        Me.grpFiles.Tag = "Files  (1 ... n){ES}Filas  (1 ... n)"
        Me.grpFiles.Text = "Files  (1 ... n)"
        '
        'txtFilaÚltim
        '
        Me.txtFilaÚltim.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaÚltim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaÚltim.Location = New System.Drawing.Point(135, 32)
        Me.txtFilaÚltim.Name = "txtFilaÚltim"
        Me.txtFilaÚltim.Size = New System.Drawing.Size(31, 20)
        Me.txtFilaÚltim.TabIndex = 3
        Me.txtFilaÚltim.Text = "1"
        Me.txtFilaÚltim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(19, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "1a línia de dades{ES}1a linea de datos"
        Me.Label4.Text = "1a línia de dades"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(16, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Tag = "Última línia de dades{ES}Última linea de datos"
        Me.Label5.Text = "Última línia de dades"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilaPrimer
        '
        Me.txtFilaPrimer.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaPrimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaPrimer.Location = New System.Drawing.Point(135, 12)
        Me.txtFilaPrimer.Name = "txtFilaPrimer"
        Me.txtFilaPrimer.Size = New System.Drawing.Size(31, 20)
        Me.txtFilaPrimer.TabIndex = 1
        Me.txtFilaPrimer.Text = "1"
        Me.txtFilaPrimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(37, 405)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(132, 29)
        Me.btnLlegir.TabIndex = 2
        Me.btnLlegir.Tag = "Llegir dades  Excel{ES}Leer datos Excel"
        Me.btnLlegir.Text = "Llegir dades Excel"
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 0)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 152
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 0)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 144
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'txtArxiutxtCamí
        '
        Me.txtArxiutxtCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiutxtCamí.Location = New System.Drawing.Point(179, 0)
        Me.txtArxiutxtCamí.Name = "txtArxiutxtCamí"
        Me.txtArxiutxtCamí.ReadOnly = True
        Me.txtArxiutxtCamí.Size = New System.Drawing.Size(584, 20)
        Me.txtArxiutxtCamí.TabIndex = 145
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboFulls
        '
        Me.comboFulls.FormattingEnabled = True
        Me.comboFulls.Location = New System.Drawing.Point(179, 23)
        Me.comboFulls.Name = "comboFulls"
        Me.comboFulls.Size = New System.Drawing.Size(163, 21)
        Me.comboFulls.TabIndex = 147
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(211, 55)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Size = New System.Drawing.Size(570, 479)
        Me.DGV1.TabIndex = 151
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(106, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 146
        Me.Label16.Tag = "Full Excel{ES}Hoja Excel"
        Me.Label16.Text = "Full Excel"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnProcessar
        '
        Me.btnProcessar.BackColor = System.Drawing.Color.GreenYellow
        Me.btnProcessar.Location = New System.Drawing.Point(40, 499)
        Me.btnProcessar.Name = "btnProcessar"
        Me.btnProcessar.Size = New System.Drawing.Size(132, 34)
        Me.btnProcessar.TabIndex = 149
        Me.btnProcessar.Tag = "Iniciar el procés de susbtitució de codis{ES}Iniciar el proceso de sustitución de " & _
    "códigos"
        Me.btnProcessar.Text = "Iniciar el procés de substitució de codis"
        Me.btnProcessar.UseVisualStyleBackColor = False
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'ToolStripBarraProgrés
        '
        Me.ToolStripBarraProgrés.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripBarraProgrés.Name = "ToolStripBarraProgrés"
        Me.ToolStripBarraProgrés.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripBarraProgrés.Text = "__________"
        Me.ToolStripBarraProgrés.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 150
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmCanviCodiComptesExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiutxtCamí)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboFulls)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnProcessar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCanviCodiComptesExcel"
        Me.Text = "frmCanviCodiComptesExcel"
        Me.grpDadesFull.ResumeLayout(False)
        Me.grpColsAssent.ResumeLayout(False)
        Me.grpColsAssent.PerformLayout()
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtColCodiNou As System.Windows.Forms.TextBox
    Friend WithEvents txtColCodiAntic As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grpDadesFull As System.Windows.Forms.GroupBox
    Friend WithEvents grpColsAssent As System.Windows.Forms.GroupBox
    Friend WithEvents grpFiles As System.Windows.Forms.GroupBox
    Friend WithEvents txtFilaÚltim As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFilaPrimer As System.Windows.Forms.TextBox
    Friend WithEvents btnLlegir As System.Windows.Forms.Button
    Friend WithEvents pictVeureDocument As System.Windows.Forms.PictureBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents txtArxiutxtCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboFulls As System.Windows.Forms.ComboBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnProcessar As System.Windows.Forms.Button
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
