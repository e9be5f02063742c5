<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsolidacio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsolidacio))
        Me.grpDesti = New System.Windows.Forms.GroupBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnTriaCarpeta = New System.Windows.Forms.Button()
        Me.chkExcloureSub = New System.Windows.Forms.CheckBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.txtNouFitxer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNovaCarpeta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomEmpresa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.btnAfegir = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grpDesti.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDesti
        '
        Me.grpDesti.Controls.Add(Me.btnCancelar)
        Me.grpDesti.Controls.Add(Me.btnTriaCarpeta)
        Me.grpDesti.Controls.Add(Me.chkExcloureSub)
        Me.grpDesti.Controls.Add(Me.btnAcceptar)
        Me.grpDesti.Controls.Add(Me.txtNouFitxer)
        Me.grpDesti.Controls.Add(Me.Label3)
        Me.grpDesti.Controls.Add(Me.txtNovaCarpeta)
        Me.grpDesti.Controls.Add(Me.Label2)
        Me.grpDesti.Controls.Add(Me.txtNomEmpresa)
        Me.grpDesti.Controls.Add(Me.Label1)
        Me.grpDesti.Location = New System.Drawing.Point(7, 9)
        Me.grpDesti.Name = "grpDesti"
        Me.grpDesti.Size = New System.Drawing.Size(727, 214)
        Me.grpDesti.TabIndex = 0
        Me.grpDesti.TabStop = False
        Me.grpDesti.Tag = "6501"
        Me.grpDesti.Text = "Comptabilitat de DESTÍ de la consolidació "
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(563, 175)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 132
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"), System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(646, 93)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 129
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = True
        Me.btnTriaCarpeta.Visible = False
        '
        'chkExcloureSub
        '
        Me.chkExcloureSub.AutoSize = True
        Me.chkExcloureSub.Checked = True
        Me.chkExcloureSub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExcloureSub.Location = New System.Drawing.Point(7, 186)
        Me.chkExcloureSub.Name = "chkExcloureSub"
        Me.chkExcloureSub.Size = New System.Drawing.Size(298, 17)
        Me.chkExcloureSub.TabIndex = 6
        Me.chkExcloureSub.Tag = "6506"
        Me.chkExcloureSub.Text = "Excloure de la consolidació els subcomptes incompatibles"
        Me.chkExcloureSub.UseVisualStyleBackColor = True
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(645, 175)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 131
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Location = New System.Drawing.Point(5, 149)
        Me.txtNouFitxer.MaxLength = 50
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(442, 20)
        Me.txtNouFitxer.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "6106"
        Me.Label3.Text = "Nom d'ARXIU de la nova comptabilitat:"
        '
        'txtNovaCarpeta
        '
        Me.txtNovaCarpeta.Location = New System.Drawing.Point(6, 95)
        Me.txtNovaCarpeta.Name = "txtNovaCarpeta"
        Me.txtNovaCarpeta.ReadOnly = True
        Me.txtNovaCarpeta.Size = New System.Drawing.Size(634, 20)
        Me.txtNovaCarpeta.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "6104"
        Me.Label2.Text = "CARPETA d'ubicació de les dades:"
        '
        'txtNomEmpresa
        '
        Me.txtNomEmpresa.Location = New System.Drawing.Point(6, 43)
        Me.txtNomEmpresa.MaxLength = 50
        Me.txtNomEmpresa.Name = "txtNomEmpresa"
        Me.txtNomEmpresa.Size = New System.Drawing.Size(442, 20)
        Me.txtNomEmpresa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "6101"
        Me.Label1.Text = "Descripció de la Comptabilitat :"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 15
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
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(7, 229)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.Size = New System.Drawing.Size(765, 166)
        Me.dgv.TabIndex = 130
        '
        'btnAfegir
        '
        Me.btnAfegir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAfegir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAfegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAfegir.Location = New System.Drawing.Point(7, 401)
        Me.btnAfegir.Name = "btnAfegir"
        Me.btnAfegir.Size = New System.Drawing.Size(135, 36)
        Me.btnAfegir.TabIndex = 131
        Me.btnAfegir.Tag = "6503"
        Me.btnAfegir.Text = "Afegir una comptabilitat"
        Me.btnAfegir.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmConsolidacio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.btnAfegir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpDesti)
        Me.Controls.Add(Me.dgv)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmConsolidacio"
        Me.Tag = "1066"
        Me.Text = "Actualitzar consolidació"
        Me.grpDesti.ResumeLayout(False)
        Me.grpDesti.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDesti As System.Windows.Forms.GroupBox
    Friend WithEvents txtNouFitxer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNovaCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkExcloureSub As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnTriaCarpeta As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents btnAfegir As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
