<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBalEstruImport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnTriaComptabilitat = New System.Windows.Forms.Button()
        Me.txtAnexa = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnTriaComptabilitat)
        Me.GroupBox1.Controls.Add(Me.txtAnexa)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(481, 60)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "5602"
        Me.GroupBox1.Text = "Comptabilitat orígen de les dades a anexionar :"
        '
        'btnTriaComptabilitat
        '
        Me.btnTriaComptabilitat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaComptabilitat.Image = CType(resources.GetObject("btnTriaComptabilitat.Image"), System.Drawing.Image)
        Me.btnTriaComptabilitat.Location = New System.Drawing.Point(451, 21)
        Me.btnTriaComptabilitat.Name = "btnTriaComptabilitat"
        Me.btnTriaComptabilitat.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaComptabilitat.TabIndex = 0
        Me.btnTriaComptabilitat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaComptabilitat.UseVisualStyleBackColor = True
        '
        'txtAnexa
        '
        Me.txtAnexa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnexa.Location = New System.Drawing.Point(4, 22)
        Me.txtAnexa.Name = "txtAnexa"
        Me.txtAnexa.ReadOnly = True
        Me.txtAnexa.Size = New System.Drawing.Size(441, 20)
        Me.txtAnexa.TabIndex = 150
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(396, 484)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 30)
        Me.btnCancelar.TabIndex = 155
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(396, 520)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 30)
        Me.btnAcceptar.TabIndex = 154
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'dgv
        '
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(1, 72)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(375, 458)
        Me.dgv.TabIndex = 156
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(2, 540)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(15, 13)
        Me.lblProcésEnCurs.TabIndex = 157
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmBalEstruImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 562)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 600)
        Me.Name = "frmBalEstruImport"
        Me.Tag = "3400.5"
        Me.Text = "Importar estructures externes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTriaComptabilitat As System.Windows.Forms.Button
    Friend WithEvents txtAnexa As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
