<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarTxtKais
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarTxtKais))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtArxiuTxtCamí = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox
        Me.btnTriaArxiu = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.btnLlegir = New System.Windows.Forms.Button
        Me.chkDg1 = New System.Windows.Forms.CheckBox
        Me.chkDg2 = New System.Windows.Forms.CheckBox
        Me.chkDg4 = New System.Windows.Forms.CheckBox
        Me.chkDg3 = New System.Windows.Forms.CheckBox
        Me.chkDg8 = New System.Windows.Forms.CheckBox
        Me.chkDg7 = New System.Windows.Forms.CheckBox
        Me.chkDg6 = New System.Windows.Forms.CheckBox
        Me.chkDg5 = New System.Windows.Forms.CheckBox
        Me.chkDg12 = New System.Windows.Forms.CheckBox
        Me.chkDg11 = New System.Windows.Forms.CheckBox
        Me.chkDg10 = New System.Windows.Forms.CheckBox
        Me.chkDg9 = New System.Windows.Forms.CheckBox
        Me.lblND = New System.Windows.Forms.Label
        Me.lblND3 = New System.Windows.Forms.Label
        Me.lblND4 = New System.Windows.Forms.Label
        Me.lblND5 = New System.Windows.Forms.Label
        Me.lblND6 = New System.Windows.Forms.Label
        Me.lblND7 = New System.Windows.Forms.Label
        Me.lblND8 = New System.Windows.Forms.Label
        Me.lblND9 = New System.Windows.Forms.Label
        Me.lblND10 = New System.Windows.Forms.Label
        Me.lblND11 = New System.Windows.Forms.Label
        Me.lblND12 = New System.Windows.Forms.Label
        Me.lblND2 = New System.Windows.Forms.Label
        Me.grpSupresDig = New System.Windows.Forms.GroupBox
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button
        Me.comboDiaris = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSupresDig.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtArxiuTxtCamí
        '
        Me.txtArxiuTxtCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiuTxtCamí.Location = New System.Drawing.Point(179, 12)
        Me.txtArxiuTxtCamí.Name = "txtArxiuTxtCamí"
        Me.txtArxiuTxtCamí.ReadOnly = True
        Me.txtArxiuTxtCamí.Size = New System.Drawing.Size(584, 20)
        Me.txtArxiuTxtCamí.TabIndex = 128
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 126
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 12)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 129
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 12)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 127
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(4, 95)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.RowTemplate.Height = 18
        Me.DGV1.RowTemplate.ReadOnly = True
        Me.DGV1.Size = New System.Drawing.Size(777, 417)
        Me.DGV1.TabIndex = 130
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(179, 38)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(86, 34)
        Me.btnLlegir.TabIndex = 131
        Me.btnLlegir.Tag = "Llegir moviments {ES}Leer movimentos "
        Me.btnLlegir.Text = "Llegir moviments "
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'chkDg1
        '
        Me.chkDg1.AutoSize = True
        Me.chkDg1.Location = New System.Drawing.Point(21, 31)
        Me.chkDg1.Name = "chkDg1"
        Me.chkDg1.Size = New System.Drawing.Size(15, 14)
        Me.chkDg1.TabIndex = 133
        Me.chkDg1.UseVisualStyleBackColor = True
        '
        'chkDg2
        '
        Me.chkDg2.AutoSize = True
        Me.chkDg2.Location = New System.Drawing.Point(36, 31)
        Me.chkDg2.Name = "chkDg2"
        Me.chkDg2.Size = New System.Drawing.Size(15, 14)
        Me.chkDg2.TabIndex = 134
        Me.chkDg2.UseVisualStyleBackColor = True
        '
        'chkDg4
        '
        Me.chkDg4.AutoSize = True
        Me.chkDg4.Location = New System.Drawing.Point(66, 31)
        Me.chkDg4.Name = "chkDg4"
        Me.chkDg4.Size = New System.Drawing.Size(15, 14)
        Me.chkDg4.TabIndex = 136
        Me.chkDg4.UseVisualStyleBackColor = True
        '
        'chkDg3
        '
        Me.chkDg3.AutoSize = True
        Me.chkDg3.Location = New System.Drawing.Point(51, 31)
        Me.chkDg3.Name = "chkDg3"
        Me.chkDg3.Size = New System.Drawing.Size(15, 14)
        Me.chkDg3.TabIndex = 135
        Me.chkDg3.UseVisualStyleBackColor = True
        '
        'chkDg8
        '
        Me.chkDg8.AutoSize = True
        Me.chkDg8.Location = New System.Drawing.Point(125, 31)
        Me.chkDg8.Name = "chkDg8"
        Me.chkDg8.Size = New System.Drawing.Size(15, 14)
        Me.chkDg8.TabIndex = 140
        Me.chkDg8.UseVisualStyleBackColor = True
        '
        'chkDg7
        '
        Me.chkDg7.AutoSize = True
        Me.chkDg7.Location = New System.Drawing.Point(110, 31)
        Me.chkDg7.Name = "chkDg7"
        Me.chkDg7.Size = New System.Drawing.Size(15, 14)
        Me.chkDg7.TabIndex = 139
        Me.chkDg7.UseVisualStyleBackColor = True
        '
        'chkDg6
        '
        Me.chkDg6.AutoSize = True
        Me.chkDg6.Location = New System.Drawing.Point(95, 31)
        Me.chkDg6.Name = "chkDg6"
        Me.chkDg6.Size = New System.Drawing.Size(15, 14)
        Me.chkDg6.TabIndex = 138
        Me.chkDg6.UseVisualStyleBackColor = True
        '
        'chkDg5
        '
        Me.chkDg5.AutoSize = True
        Me.chkDg5.Location = New System.Drawing.Point(80, 31)
        Me.chkDg5.Name = "chkDg5"
        Me.chkDg5.Size = New System.Drawing.Size(15, 14)
        Me.chkDg5.TabIndex = 137
        Me.chkDg5.UseVisualStyleBackColor = True
        '
        'chkDg12
        '
        Me.chkDg12.AutoSize = True
        Me.chkDg12.Location = New System.Drawing.Point(184, 31)
        Me.chkDg12.Name = "chkDg12"
        Me.chkDg12.Size = New System.Drawing.Size(15, 14)
        Me.chkDg12.TabIndex = 144
        Me.chkDg12.UseVisualStyleBackColor = True
        '
        'chkDg11
        '
        Me.chkDg11.AutoSize = True
        Me.chkDg11.Location = New System.Drawing.Point(169, 31)
        Me.chkDg11.Name = "chkDg11"
        Me.chkDg11.Size = New System.Drawing.Size(15, 14)
        Me.chkDg11.TabIndex = 143
        Me.chkDg11.UseVisualStyleBackColor = True
        '
        'chkDg10
        '
        Me.chkDg10.AutoSize = True
        Me.chkDg10.Location = New System.Drawing.Point(154, 31)
        Me.chkDg10.Name = "chkDg10"
        Me.chkDg10.Size = New System.Drawing.Size(15, 14)
        Me.chkDg10.TabIndex = 142
        Me.chkDg10.UseVisualStyleBackColor = True
        '
        'chkDg9
        '
        Me.chkDg9.AutoSize = True
        Me.chkDg9.Location = New System.Drawing.Point(139, 31)
        Me.chkDg9.Name = "chkDg9"
        Me.chkDg9.Size = New System.Drawing.Size(15, 14)
        Me.chkDg9.TabIndex = 141
        Me.chkDg9.UseVisualStyleBackColor = True
        '
        'lblND
        '
        Me.lblND.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND.Location = New System.Drawing.Point(21, 16)
        Me.lblND.Name = "lblND"
        Me.lblND.Size = New System.Drawing.Size(10, 13)
        Me.lblND.TabIndex = 145
        Me.lblND.Text = "1"
        '
        'lblND3
        '
        Me.lblND3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND3.Location = New System.Drawing.Point(51, 16)
        Me.lblND3.Name = "lblND3"
        Me.lblND3.Size = New System.Drawing.Size(10, 13)
        Me.lblND3.TabIndex = 146
        Me.lblND3.Text = "3"
        '
        'lblND4
        '
        Me.lblND4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND4.Location = New System.Drawing.Point(67, 16)
        Me.lblND4.Name = "lblND4"
        Me.lblND4.Size = New System.Drawing.Size(10, 13)
        Me.lblND4.TabIndex = 147
        Me.lblND4.Text = "4"
        '
        'lblND5
        '
        Me.lblND5.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND5.Location = New System.Drawing.Point(83, 16)
        Me.lblND5.Name = "lblND5"
        Me.lblND5.Size = New System.Drawing.Size(10, 13)
        Me.lblND5.TabIndex = 148
        Me.lblND5.Text = "5"
        '
        'lblND6
        '
        Me.lblND6.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND6.Location = New System.Drawing.Point(96, 16)
        Me.lblND6.Name = "lblND6"
        Me.lblND6.Size = New System.Drawing.Size(10, 13)
        Me.lblND6.TabIndex = 149
        Me.lblND6.Text = "6"
        '
        'lblND7
        '
        Me.lblND7.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND7.Location = New System.Drawing.Point(111, 16)
        Me.lblND7.Name = "lblND7"
        Me.lblND7.Size = New System.Drawing.Size(10, 13)
        Me.lblND7.TabIndex = 150
        Me.lblND7.Text = "7"
        '
        'lblND8
        '
        Me.lblND8.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND8.Location = New System.Drawing.Point(126, 16)
        Me.lblND8.Name = "lblND8"
        Me.lblND8.Size = New System.Drawing.Size(10, 13)
        Me.lblND8.TabIndex = 151
        Me.lblND8.Text = "8"
        '
        'lblND9
        '
        Me.lblND9.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND9.Location = New System.Drawing.Point(140, 16)
        Me.lblND9.Name = "lblND9"
        Me.lblND9.Size = New System.Drawing.Size(10, 13)
        Me.lblND9.TabIndex = 152
        Me.lblND9.Text = "9"
        '
        'lblND10
        '
        Me.lblND10.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND10.Location = New System.Drawing.Point(151, 16)
        Me.lblND10.Name = "lblND10"
        Me.lblND10.Size = New System.Drawing.Size(17, 13)
        Me.lblND10.TabIndex = 153
        Me.lblND10.Text = "10"
        '
        'lblND11
        '
        Me.lblND11.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND11.Location = New System.Drawing.Point(166, 16)
        Me.lblND11.Name = "lblND11"
        Me.lblND11.Size = New System.Drawing.Size(17, 13)
        Me.lblND11.TabIndex = 154
        Me.lblND11.Text = "11"
        '
        'lblND12
        '
        Me.lblND12.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND12.Location = New System.Drawing.Point(181, 16)
        Me.lblND12.Name = "lblND12"
        Me.lblND12.Size = New System.Drawing.Size(18, 13)
        Me.lblND12.TabIndex = 155
        Me.lblND12.Text = "12"
        '
        'lblND2
        '
        Me.lblND2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblND2.Location = New System.Drawing.Point(37, 16)
        Me.lblND2.Name = "lblND2"
        Me.lblND2.Size = New System.Drawing.Size(10, 13)
        Me.lblND2.TabIndex = 156
        Me.lblND2.Text = "2"
        '
        'grpSupresDig
        '
        Me.grpSupresDig.Controls.Add(Me.chkDg9)
        Me.grpSupresDig.Controls.Add(Me.lblND2)
        Me.grpSupresDig.Controls.Add(Me.chkDg1)
        Me.grpSupresDig.Controls.Add(Me.lblND12)
        Me.grpSupresDig.Controls.Add(Me.chkDg2)
        Me.grpSupresDig.Controls.Add(Me.lblND11)
        Me.grpSupresDig.Controls.Add(Me.chkDg3)
        Me.grpSupresDig.Controls.Add(Me.lblND10)
        Me.grpSupresDig.Controls.Add(Me.chkDg4)
        Me.grpSupresDig.Controls.Add(Me.lblND9)
        Me.grpSupresDig.Controls.Add(Me.chkDg5)
        Me.grpSupresDig.Controls.Add(Me.lblND8)
        Me.grpSupresDig.Controls.Add(Me.chkDg6)
        Me.grpSupresDig.Controls.Add(Me.lblND7)
        Me.grpSupresDig.Controls.Add(Me.chkDg7)
        Me.grpSupresDig.Controls.Add(Me.lblND6)
        Me.grpSupresDig.Controls.Add(Me.chkDg8)
        Me.grpSupresDig.Controls.Add(Me.lblND5)
        Me.grpSupresDig.Controls.Add(Me.chkDg10)
        Me.grpSupresDig.Controls.Add(Me.lblND4)
        Me.grpSupresDig.Controls.Add(Me.chkDg11)
        Me.grpSupresDig.Controls.Add(Me.lblND3)
        Me.grpSupresDig.Controls.Add(Me.chkDg12)
        Me.grpSupresDig.Controls.Add(Me.lblND)
        Me.grpSupresDig.Location = New System.Drawing.Point(287, 38)
        Me.grpSupresDig.Name = "grpSupresDig"
        Me.grpSupresDig.Size = New System.Drawing.Size(211, 51)
        Me.grpSupresDig.TabIndex = 157
        Me.grpSupresDig.TabStop = False
        Me.grpSupresDig.Tag = "Supressió de dígits codi compte{ES}Supresión de dígitos código cuenta"
        Me.grpSupresDig.Text = "Supressió de dígits codi compte"
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.GreenYellow
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(677, 55)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(86, 34)
        Me.btnGenerarAssentaments.TabIndex = 158
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(587, 33)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 160
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(500, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 159
        Me.Label3.Tag = "Diari destinació{ES}Diario destino"
        Me.Label3.Text = "Diari destinació"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 161
        Me.StatusStrip1.Text = "StatusStrip1"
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
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'frmImportarTxtKais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnGenerarAssentaments)
        Me.Controls.Add(Me.grpSupresDig)
        Me.Controls.Add(Me.btnLlegir)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiuTxtCamí)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmImportarTxtKais"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Importar txt format KAIS{ES}Importar txt formato KAIS"
        Me.Text = "Importar txt format KAIS"
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSupresDig.ResumeLayout(False)
        Me.grpSupresDig.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pictVeureDocument As System.Windows.Forms.PictureBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents txtArxiuTxtCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnLlegir As System.Windows.Forms.Button
    Friend WithEvents chkDg1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDg9 As System.Windows.Forms.CheckBox
    Friend WithEvents lblND As System.Windows.Forms.Label
    Friend WithEvents lblND3 As System.Windows.Forms.Label
    Friend WithEvents lblND4 As System.Windows.Forms.Label
    Friend WithEvents lblND5 As System.Windows.Forms.Label
    Friend WithEvents lblND6 As System.Windows.Forms.Label
    Friend WithEvents lblND7 As System.Windows.Forms.Label
    Friend WithEvents lblND8 As System.Windows.Forms.Label
    Friend WithEvents lblND9 As System.Windows.Forms.Label
    Friend WithEvents lblND10 As System.Windows.Forms.Label
    Friend WithEvents lblND11 As System.Windows.Forms.Label
    Friend WithEvents lblND12 As System.Windows.Forms.Label
    Friend WithEvents lblND2 As System.Windows.Forms.Label
    Friend WithEvents grpSupresDig As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerarAssentaments As System.Windows.Forms.Button
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
End Class
