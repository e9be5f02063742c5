<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelacDespeses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelacDespeses))
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnTriaCompteZ = New System.Windows.Forms.Button
        Me.btnTriaCompteA = New System.Windows.Forms.Button
        Me.txtCodiZ = New System.Windows.Forms.TextBox
        Me.txtCodiA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpOrdre = New System.Windows.Forms.GroupBox
        Me.optOrdCompte = New System.Windows.Forms.RadioButton
        Me.optOrdNif = New System.Windows.Forms.RadioButton
        Me.optOrdData = New System.Windows.Forms.RadioButton
        Me.comboPerZ = New System.Windows.Forms.ComboBox
        Me.comboPerA = New System.Windows.Forms.ComboBox
        Me.grpDespesesIngressos = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.optIngressos = New System.Windows.Forms.RadioButton
        Me.optDespeses = New System.Windows.Forms.RadioButton
        Me.StatusStrip1.SuspendLayout()
        Me.grpOrdre.SuspendLayout()
        Me.grpDespesesIngressos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(283, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Tag = "100"
        Me.Label6.Text = "a"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(123, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Tag = "101"
        Me.Label7.Text = "de"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(21, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Tag = "36"
        Me.Label3.Text = "Periode"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(369, 154)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 13
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(283, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Tag = "100.001"
        Me.Label5.Text = "al"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(123, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "101.001"
        Me.Label4.Text = "del"
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(370, 65)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 11
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(213, 65)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 8
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(304, 67)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiZ.TabIndex = 10
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(147, 67)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(21, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = "9.002"
        Me.Label1.Text = "Comptes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 188)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(456, 22)
        Me.StatusStrip1.TabIndex = 14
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
        'grpOrdre
        '
        Me.grpOrdre.Controls.Add(Me.optOrdCompte)
        Me.grpOrdre.Controls.Add(Me.optOrdNif)
        Me.grpOrdre.Controls.Add(Me.optOrdData)
        Me.grpOrdre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOrdre.ForeColor = System.Drawing.Color.Navy
        Me.grpOrdre.Location = New System.Drawing.Point(60, 104)
        Me.grpOrdre.Name = "grpOrdre"
        Me.grpOrdre.Size = New System.Drawing.Size(186, 80)
        Me.grpOrdre.TabIndex = 12
        Me.grpOrdre.TabStop = False
        Me.grpOrdre.Tag = "23"
        Me.grpOrdre.Text = "Ordenació :"
        '
        'optOrdCompte
        '
        Me.optOrdCompte.AutoSize = True
        Me.optOrdCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdCompte.Location = New System.Drawing.Point(20, 37)
        Me.optOrdCompte.Name = "optOrdCompte"
        Me.optOrdCompte.Size = New System.Drawing.Size(61, 17)
        Me.optOrdCompte.TabIndex = 1
        Me.optOrdCompte.TabStop = True
        Me.optOrdCompte.Tag = "9"
        Me.optOrdCompte.Text = "Compte"
        Me.optOrdCompte.UseVisualStyleBackColor = True
        '
        'optOrdNif
        '
        Me.optOrdNif.AutoSize = True
        Me.optOrdNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdNif.Location = New System.Drawing.Point(20, 56)
        Me.optOrdNif.Name = "optOrdNif"
        Me.optOrdNif.Size = New System.Drawing.Size(42, 17)
        Me.optOrdNif.TabIndex = 2
        Me.optOrdNif.TabStop = True
        Me.optOrdNif.Tag = "121"
        Me.optOrdNif.Text = "NIF"
        Me.optOrdNif.UseVisualStyleBackColor = True
        '
        'optOrdData
        '
        Me.optOrdData.AutoSize = True
        Me.optOrdData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdData.Location = New System.Drawing.Point(20, 19)
        Me.optOrdData.Name = "optOrdData"
        Me.optOrdData.Size = New System.Drawing.Size(48, 17)
        Me.optOrdData.TabIndex = 0
        Me.optOrdData.TabStop = True
        Me.optOrdData.Tag = "8"
        Me.optOrdData.Text = "Data"
        Me.optOrdData.UseVisualStyleBackColor = True
        '
        'comboPerZ
        '
        Me.comboPerZ.FormattingEnabled = True
        Me.comboPerZ.Location = New System.Drawing.Point(304, 40)
        Me.comboPerZ.Name = "comboPerZ"
        Me.comboPerZ.Size = New System.Drawing.Size(110, 21)
        Me.comboPerZ.TabIndex = 4
        '
        'comboPerA
        '
        Me.comboPerA.FormattingEnabled = True
        Me.comboPerA.Location = New System.Drawing.Point(147, 40)
        Me.comboPerA.Name = "comboPerA"
        Me.comboPerA.Size = New System.Drawing.Size(110, 21)
        Me.comboPerA.TabIndex = 2
        '
        'grpDespesesIngressos
        '
        Me.grpDespesesIngressos.Controls.Add(Me.Label2)
        Me.grpDespesesIngressos.Controls.Add(Me.optIngressos)
        Me.grpDespesesIngressos.Controls.Add(Me.optDespeses)
        Me.grpDespesesIngressos.Location = New System.Drawing.Point(52, 3)
        Me.grpDespesesIngressos.Name = "grpDespesesIngressos"
        Me.grpDespesesIngressos.Size = New System.Drawing.Size(255, 34)
        Me.grpDespesesIngressos.TabIndex = 15
        Me.grpDespesesIngressos.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(2, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "Tipus{ES}Tipo"
        Me.Label2.Text = "Tipus"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optIngressos
        '
        Me.optIngressos.AutoSize = True
        Me.optIngressos.Location = New System.Drawing.Point(95, 11)
        Me.optIngressos.Name = "optIngressos"
        Me.optIngressos.Size = New System.Drawing.Size(70, 17)
        Me.optIngressos.TabIndex = 1
        Me.optIngressos.TabStop = True
        Me.optIngressos.Tag = "Ingressos{ES}Ingresos"
        Me.optIngressos.Text = "Ingressos"
        Me.optIngressos.UseVisualStyleBackColor = True
        '
        'optDespeses
        '
        Me.optDespeses.AutoSize = True
        Me.optDespeses.Location = New System.Drawing.Point(174, 11)
        Me.optDespeses.Name = "optDespeses"
        Me.optDespeses.Size = New System.Drawing.Size(72, 17)
        Me.optDespeses.TabIndex = 0
        Me.optDespeses.TabStop = True
        Me.optDespeses.Tag = "Despeses{ES}Gastos"
        Me.optDespeses.Text = "Despeses"
        Me.optDespeses.UseVisualStyleBackColor = True
        '
        'frmRelacDespeses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 210)
        Me.Controls.Add(Me.grpDespesesIngressos)
        Me.Controls.Add(Me.grpOrdre)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.comboPerZ)
        Me.Controls.Add(Me.comboPerA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnLlistar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(472, 249)
        Me.Name = "frmRelacDespeses"
        Me.Tag = "Relació de Ingressos / Despeses{ES}Relación de Ingresos / Gastos"
        Me.Text = "Relació de Ingressos /  Despeses"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpOrdre.ResumeLayout(False)
        Me.grpOrdre.PerformLayout()
        Me.grpDespesesIngressos.ResumeLayout(False)
        Me.grpDespesesIngressos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents grpOrdre As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdNif As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdData As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdCompte As System.Windows.Forms.RadioButton
    Friend WithEvents comboPerZ As System.Windows.Forms.ComboBox
    Friend WithEvents comboPerA As System.Windows.Forms.ComboBox
    Friend WithEvents grpDespesesIngressos As System.Windows.Forms.GroupBox
    Friend WithEvents optIngressos As System.Windows.Forms.RadioButton
    Friend WithEvents optDespeses As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
