<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentEditNota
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
        Me.grpAssent = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCompte = New System.Windows.Forms.Label()
        Me.lblNomCompte = New System.Windows.Forms.Label()
        Me.lblLínia = New System.Windows.Forms.Label()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.lblDiari = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.label0 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabText = New System.Windows.Forms.TabPage()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.TabDocuments = New System.Windows.Forms.TabPage()
        Me.btnExplorar = New System.Windows.Forms.Button()
        Me.btnEsborrar = New System.Windows.Forms.Button()
        Me.btnVisualitzar = New System.Windows.Forms.Button()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grpAssent.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabText.SuspendLayout()
        Me.TabDocuments.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpAssent
        '
        Me.grpAssent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpAssent.Controls.Add(Me.Label9)
        Me.grpAssent.Controls.Add(Me.lblCompte)
        Me.grpAssent.Controls.Add(Me.lblNomCompte)
        Me.grpAssent.Controls.Add(Me.lblLínia)
        Me.grpAssent.Controls.Add(Me.lblNúmero)
        Me.grpAssent.Controls.Add(Me.lblDiari)
        Me.grpAssent.Controls.Add(Me.Label2)
        Me.grpAssent.Controls.Add(Me.Label1)
        Me.grpAssent.Controls.Add(Me.label0)
        Me.grpAssent.Location = New System.Drawing.Point(5, 419)
        Me.grpAssent.Name = "grpAssent"
        Me.grpAssent.Size = New System.Drawing.Size(523, 85)
        Me.grpAssent.TabIndex = 1
        Me.grpAssent.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(147, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 14)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "/"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCompte
        '
        Me.lblCompte.AutoSize = True
        Me.lblCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompte.Location = New System.Drawing.Point(104, 58)
        Me.lblCompte.Name = "lblCompte"
        Me.lblCompte.Size = New System.Drawing.Size(62, 13)
        Me.lblCompte.TabIndex = 7
        Me.lblCompte.Tag = ""
        Me.lblCompte.Text = "lblCompte"
        '
        'lblNomCompte
        '
        Me.lblNomCompte.AutoSize = True
        Me.lblNomCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCompte.Location = New System.Drawing.Point(172, 58)
        Me.lblNomCompte.Name = "lblNomCompte"
        Me.lblNomCompte.Size = New System.Drawing.Size(87, 13)
        Me.lblNomCompte.TabIndex = 8
        Me.lblNomCompte.Tag = ""
        Me.lblNomCompte.Text = "lblNomCompte"
        '
        'lblLínia
        '
        Me.lblLínia.AutoSize = True
        Me.lblLínia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLínia.Location = New System.Drawing.Point(158, 34)
        Me.lblLínia.Name = "lblLínia"
        Me.lblLínia.Size = New System.Drawing.Size(49, 13)
        Me.lblLínia.TabIndex = 5
        Me.lblLínia.Text = "lblLínia"
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblNúmero.Location = New System.Drawing.Point(103, 34)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(50, 14)
        Me.lblNúmero.TabIndex = 3
        Me.lblNúmero.Text = "lblNúmero"
        '
        'lblDiari
        '
        Me.lblDiari.AutoSize = True
        Me.lblDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblDiari.Location = New System.Drawing.Point(104, 16)
        Me.lblDiari.Name = "lblDiari"
        Me.lblDiari.Size = New System.Drawing.Size(46, 13)
        Me.lblDiari.TabIndex = 1
        Me.lblDiari.Text = "lblDiari"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(7, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "9.001"
        Me.Label2.Text = "Compte :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "18.002"
        Me.Label1.Text = "Assentament :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'label0
        '
        Me.label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.label0.ForeColor = System.Drawing.Color.Navy
        Me.label0.Location = New System.Drawing.Point(7, 16)
        Me.label0.Name = "label0"
        Me.label0.Size = New System.Drawing.Size(91, 18)
        Me.label0.TabIndex = 0
        Me.label0.Tag = "51"
        Me.label0.Text = "Diari :"
        Me.label0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabText)
        Me.TabControl1.Controls.Add(Me.TabDocuments)
        Me.TabControl1.Location = New System.Drawing.Point(2, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(766, 406)
        Me.TabControl1.TabIndex = 0
        '
        'TabText
        '
        Me.TabText.Controls.Add(Me.txtNota)
        Me.TabText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabText.Location = New System.Drawing.Point(4, 22)
        Me.TabText.Name = "TabText"
        Me.TabText.Padding = New System.Windows.Forms.Padding(3)
        Me.TabText.Size = New System.Drawing.Size(758, 380)
        Me.TabText.TabIndex = 0
        Me.TabText.Tag = "1360.512"
        Me.TabText.Text = "Nota de text"
        Me.TabText.UseVisualStyleBackColor = True
        '
        'txtNota
        '
        Me.txtNota.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNota.Location = New System.Drawing.Point(9, 13)
        Me.txtNota.Multiline = True
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(741, 351)
        Me.txtNota.TabIndex = 0
        '
        'TabDocuments
        '
        Me.TabDocuments.Controls.Add(Me.btnExplorar)
        Me.TabDocuments.Controls.Add(Me.btnEsborrar)
        Me.TabDocuments.Controls.Add(Me.btnVisualitzar)
        Me.TabDocuments.Controls.Add(Me.DGV1)
        Me.TabDocuments.Location = New System.Drawing.Point(4, 22)
        Me.TabDocuments.Name = "TabDocuments"
        Me.TabDocuments.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDocuments.Size = New System.Drawing.Size(758, 380)
        Me.TabDocuments.TabIndex = 1
        Me.TabDocuments.Tag = "1360.516"
        Me.TabDocuments.Text = "Documents vinculats"
        Me.TabDocuments.UseVisualStyleBackColor = True
        '
        'btnExplorar
        '
        Me.btnExplorar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExplorar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExplorar.Location = New System.Drawing.Point(220, 324)
        Me.btnExplorar.Name = "btnExplorar"
        Me.btnExplorar.Size = New System.Drawing.Size(113, 50)
        Me.btnExplorar.TabIndex = 3
        Me.btnExplorar.Tag = "1360.514"
        Me.btnExplorar.Text = "Vincular un document extern (pdf, xls, doc, ...)"
        Me.btnExplorar.UseVisualStyleBackColor = False
        '
        'btnEsborrar
        '
        Me.btnEsborrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEsborrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEsborrar.Location = New System.Drawing.Point(114, 324)
        Me.btnEsborrar.Name = "btnEsborrar"
        Me.btnEsborrar.Size = New System.Drawing.Size(100, 50)
        Me.btnEsborrar.TabIndex = 2
        Me.btnEsborrar.Tag = "6"
        Me.btnEsborrar.Text = "Esborrar"
        Me.btnEsborrar.UseVisualStyleBackColor = False
        '
        'btnVisualitzar
        '
        Me.btnVisualitzar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVisualitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnVisualitzar.Location = New System.Drawing.Point(8, 324)
        Me.btnVisualitzar.Name = "btnVisualitzar"
        Me.btnVisualitzar.Size = New System.Drawing.Size(100, 50)
        Me.btnVisualitzar.TabIndex = 1
        Me.btnVisualitzar.Tag = "1360.514"
        Me.btnVisualitzar.Text = "Visualitzar el document"
        Me.btnVisualitzar.UseVisualStyleBackColor = False
        '
        'DGV1
        '
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(8, 9)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(737, 309)
        Me.DGV1.TabIndex = 0
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSortir.Location = New System.Drawing.Point(660, 445)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(108, 50)
        Me.btnSortir.TabIndex = 2
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmAssentamentEditNota
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 507)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.grpAssent)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssentamentEditNota"
        Me.Tag = "1360.5"
        Me.Text = "Nota informativa / Documents vinculats"
        Me.grpAssent.ResumeLayout(False)
        Me.grpAssent.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabText.ResumeLayout(False)
        Me.TabText.PerformLayout()
        Me.TabDocuments.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpAssent As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabText As System.Windows.Forms.TabPage
    Friend WithEvents TabDocuments As System.Windows.Forms.TabPage
    Friend WithEvents txtNota As System.Windows.Forms.TextBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents btnVisualitzar As System.Windows.Forms.Button
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents btnEsborrar As System.Windows.Forms.Button
    Friend WithEvents lblCompte As System.Windows.Forms.Label
    Friend WithEvents lblNomCompte As System.Windows.Forms.Label
    Friend WithEvents lblLínia As System.Windows.Forms.Label
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents lblDiari As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents label0 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
