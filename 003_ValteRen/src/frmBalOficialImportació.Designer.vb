<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalOficialImportació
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBalOficialImportació))
        Me.grpModel = New System.Windows.Forms.GroupBox()
        Me.optAbreujat = New System.Windows.Forms.RadioButton()
        Me.optNormal = New System.Windows.Forms.RadioButton()
        Me.lblPlaGeneralComptable = New System.Windows.Forms.Label()
        Me.comboPGC = New System.Windows.Forms.ComboBox()
        Me.grpOrigen = New System.Windows.Forms.GroupBox()
        Me.txtOrigen = New System.Windows.Forms.TextBox()
        Me.btnExplorar = New System.Windows.Forms.Button()
        Me.optComptabilitat = New System.Windows.Forms.RadioButton()
        Me.optOrigenModelOficial = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblEquivalències = New System.Windows.Forms.Label()
        Me.grpModel.SuspendLayout
        Me.grpOrigen.SuspendLayout
        CType(Me.DGV1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'grpModel
        '
        Me.grpModel.Controls.Add(Me.optAbreujat)
        Me.grpModel.Controls.Add(Me.optNormal)
        Me.grpModel.ForeColor = System.Drawing.Color.Navy
        Me.grpModel.Location = New System.Drawing.Point(6, 66)
        Me.grpModel.Name = "grpModel"
        Me.grpModel.Size = New System.Drawing.Size(146, 32)
        Me.grpModel.TabIndex = 10
        Me.grpModel.TabStop = false
        Me.grpModel.Tag = "1038.111"
        Me.grpModel.Text = "Model"
        '
        'optAbreujat
        '
        Me.optAbreujat.AutoSize = true
        Me.optAbreujat.Location = New System.Drawing.Point(71, 12)
        Me.optAbreujat.Name = "optAbreujat"
        Me.optAbreujat.Size = New System.Drawing.Size(64, 17)
        Me.optAbreujat.TabIndex = 6
        Me.optAbreujat.TabStop = true
        Me.optAbreujat.Tag = "3020.204"
        Me.optAbreujat.Text = "Abreujat"
        Me.optAbreujat.UseVisualStyleBackColor = true
        '
        'optNormal
        '
        Me.optNormal.AutoSize = true
        Me.optNormal.Location = New System.Drawing.Point(7, 12)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(58, 17)
        Me.optNormal.TabIndex = 5
        Me.optNormal.TabStop = true
        Me.optNormal.Tag = "3020.203"
        Me.optNormal.Text = "Normal"
        Me.optNormal.UseVisualStyleBackColor = true
        '
        'lblPlaGeneralComptable
        '
        Me.lblPlaGeneralComptable.ForeColor = System.Drawing.Color.Navy
        Me.lblPlaGeneralComptable.Location = New System.Drawing.Point(3, 9)
        Me.lblPlaGeneralComptable.Name = "lblPlaGeneralComptable"
        Me.lblPlaGeneralComptable.Size = New System.Drawing.Size(184, 36)
        Me.lblPlaGeneralComptable.TabIndex = 9
        Me.lblPlaGeneralComptable.Tag = "3040.102"
        Me.lblPlaGeneralComptable.Text = "Pla General de Comptabilitat de referència :"
        '
        'comboPGC
        '
        Me.comboPGC.FormattingEnabled = true
        Me.comboPGC.Location = New System.Drawing.Point(6, 45)
        Me.comboPGC.Name = "comboPGC"
        Me.comboPGC.Size = New System.Drawing.Size(109, 21)
        Me.comboPGC.TabIndex = 8
        '
        'grpOrigen
        '
        Me.grpOrigen.Controls.Add(Me.txtOrigen)
        Me.grpOrigen.Controls.Add(Me.btnExplorar)
        Me.grpOrigen.Controls.Add(Me.optComptabilitat)
        Me.grpOrigen.Controls.Add(Me.optOrigenModelOficial)
        Me.grpOrigen.Location = New System.Drawing.Point(203, 9)
        Me.grpOrigen.Name = "grpOrigen"
        Me.grpOrigen.Size = New System.Drawing.Size(569, 97)
        Me.grpOrigen.TabIndex = 11
        Me.grpOrigen.TabStop = false
        Me.grpOrigen.Tag = "1039.1"
        Me.grpOrigen.Text = "Origen de les dades:"
        '
        'txtOrigen
        '
        Me.txtOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtOrigen.Location = New System.Drawing.Point(31, 70)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.ReadOnly = true
        Me.txtOrigen.Size = New System.Drawing.Size(532, 18)
        Me.txtOrigen.TabIndex = 133
        '
        'btnExplorar
        '
        Me.btnExplorar.Image = CType(resources.GetObject("btnExplorar.Image"),System.Drawing.Image)
        Me.btnExplorar.Location = New System.Drawing.Point(6, 67)
        Me.btnExplorar.Name = "btnExplorar"
        Me.btnExplorar.Size = New System.Drawing.Size(25, 22)
        Me.btnExplorar.TabIndex = 132
        Me.btnExplorar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorar.UseVisualStyleBackColor = true
        Me.btnExplorar.Visible = false
        '
        'optComptabilitat
        '
        Me.optComptabilitat.AutoSize = true
        Me.optComptabilitat.Location = New System.Drawing.Point(6, 47)
        Me.optComptabilitat.Name = "optComptabilitat"
        Me.optComptabilitat.Size = New System.Drawing.Size(169, 17)
        Me.optComptabilitat.TabIndex = 1
        Me.optComptabilitat.TabStop = true
        Me.optComptabilitat.Tag = "1038.413"
        Me.optComptabilitat.Text = "Una altra comptabilitat existent"
        Me.optComptabilitat.UseVisualStyleBackColor = true
        '
        'optOrigenModelOficial
        '
        Me.optOrigenModelOficial.AutoSize = true
        Me.optOrigenModelOficial.Location = New System.Drawing.Point(6, 19)
        Me.optOrigenModelOficial.Name = "optOrigenModelOficial"
        Me.optOrigenModelOficial.Size = New System.Drawing.Size(233, 17)
        Me.optOrigenModelOficial.TabIndex = 0
        Me.optOrigenModelOficial.TabStop = true
        Me.optOrigenModelOficial.Tag = "1038.412"
        Me.optOrigenModelOficial.Text = "Model oficial del pla general de comptabilitat"
        Me.optOrigenModelOficial.UseVisualStyleBackColor = true
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DGV1
        '
        Me.DGV1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right,System.Windows.Forms.AnchorStyles)
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(5, 134)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(773, 54)
        Me.DGV1.TabIndex = 12
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = true
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(3, 211)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(13, 13)
        Me.lblProcésEnCurs.TabIndex = 13
        Me.lblProcésEnCurs.Text = "--"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(614, 194)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 30)
        Me.btnCancelar.TabIndex = 157
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = false
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(696, 194)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 30)
        Me.btnAcceptar.TabIndex = 156
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = false
        '
        'lblEquivalències
        '
        Me.lblEquivalències.AutoSize = true
        Me.lblEquivalències.ForeColor = System.Drawing.Color.Navy
        Me.lblEquivalències.Location = New System.Drawing.Point(7, 118)
        Me.lblEquivalències.Name = "lblEquivalències"
        Me.lblEquivalències.Size = New System.Drawing.Size(304, 13)
        Me.lblEquivalències.TabIndex = 158
        Me.lblEquivalències.Tag = "Comptes del model oficial amb nombre de dígits incompatibles :{ES}Cuentas del mod"& _ 
    "elo oficial con un número de dígitos incompatibles :"
        Me.lblEquivalències.Text = "Comptes del model oficial amb nombre de dígits incompatibles :"
        '
        'frmBalOficialImportació
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 232)
        Me.Controls.Add(Me.lblEquivalències)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.grpOrigen)
        Me.Controls.Add(Me.grpModel)
        Me.Controls.Add(Me.lblPlaGeneralComptable)
        Me.Controls.Add(Me.comboPGC)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(800, 270)
        Me.Name = "frmBalOficialImportació"
        Me.Text = "frmBalOficialImportació"
        Me.grpModel.ResumeLayout(false)
        Me.grpModel.PerformLayout
        Me.grpOrigen.ResumeLayout(false)
        Me.grpOrigen.PerformLayout
        CType(Me.DGV1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents grpModel As System.Windows.Forms.GroupBox
    Friend WithEvents optAbreujat As System.Windows.Forms.RadioButton
    Friend WithEvents optNormal As System.Windows.Forms.RadioButton
    Friend WithEvents lblPlaGeneralComptable As System.Windows.Forms.Label
    Friend WithEvents comboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents grpOrigen As System.Windows.Forms.GroupBox
    Friend WithEvents optComptabilitat As System.Windows.Forms.RadioButton
    Friend WithEvents optOrigenModelOficial As System.Windows.Forms.RadioButton
    Friend WithEvents txtOrigen As System.Windows.Forms.TextBox
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblEquivalències As System.Windows.Forms.Label
End Class
