<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCentresLlistat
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
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.comboNivells = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optDescripció = New System.Windows.Forms.RadioButton()
        Me.optCodi = New System.Windows.Forms.RadioButton()
        Me.chkSaldos = New System.Windows.Forms.CheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(197, 209)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 108
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'comboNivells
        '
        Me.comboNivells.FormattingEnabled = True
        Me.comboNivells.Location = New System.Drawing.Point(152, 158)
        Me.comboNivells.Name = "comboNivells"
        Me.comboNivells.Size = New System.Drawing.Size(45, 21)
        Me.comboNivells.TabIndex = 107
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(27, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 16)
        Me.Label3.TabIndex = 106
        Me.Label3.Tag = "3010.001"
        Me.Label3.Text = "Comptes fins a nivell"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(100, 115)
        Me.txtCodiZ.MaxLength = 18
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(148, 20)
        Me.txtCodiZ.TabIndex = 105
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(1, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 104
        Me.Label2.Tag = "22.002"
        Me.Label2.Text = "Codi superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(100, 89)
        Me.txtCodiA.MaxLength = 18
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(148, 20)
        Me.txtCodiA.TabIndex = 103
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(1, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 102
        Me.Label1.Tag = "22.001"
        Me.Label1.Text = "Codi inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optDescripció)
        Me.GroupBox2.Controls.Add(Me.optCodi)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(42, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(155, 71)
        Me.GroupBox2.TabIndex = 101
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "23"
        Me.GroupBox2.Text = "Ordenació"
        '
        'optDescripció
        '
        Me.optDescripció.AutoSize = True
        Me.optDescripció.Location = New System.Drawing.Point(22, 42)
        Me.optDescripció.Name = "optDescripció"
        Me.optDescripció.Size = New System.Drawing.Size(75, 17)
        Me.optDescripció.TabIndex = 1
        Me.optDescripció.Tag = "10"
        Me.optDescripció.Text = "Descripció"
        Me.optDescripció.UseVisualStyleBackColor = True
        '
        'optCodi
        '
        Me.optCodi.AutoSize = True
        Me.optCodi.Checked = True
        Me.optCodi.Location = New System.Drawing.Point(22, 19)
        Me.optCodi.Name = "optCodi"
        Me.optCodi.Size = New System.Drawing.Size(46, 17)
        Me.optCodi.TabIndex = 0
        Me.optCodi.TabStop = True
        Me.optCodi.Tag = "22"
        Me.optCodi.Text = "Codi"
        Me.optCodi.UseVisualStyleBackColor = True
        '
        'chkSaldos
        '
        Me.chkSaldos.AutoSize = True
        Me.chkSaldos.Checked = True
        Me.chkSaldos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaldos.ForeColor = System.Drawing.Color.Navy
        Me.chkSaldos.Location = New System.Drawing.Point(42, 198)
        Me.chkSaldos.Name = "chkSaldos"
        Me.chkSaldos.Size = New System.Drawing.Size(96, 17)
        Me.chkSaldos.TabIndex = 109
        Me.chkSaldos.Tag = "3010.002"
        Me.chkSaldos.Text = "Imprimir Saldos"
        Me.chkSaldos.UseVisualStyleBackColor = True
        '
        'frmCentresLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.chkSaldos)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.comboNivells)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "frmCentresLlistat"
        Me.Tag = "3110"
        Me.Text = "Llistat del Pla de Comptes de Costos"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents comboNivells As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optDescripció As System.Windows.Forms.RadioButton
    Friend WithEvents optCodi As System.Windows.Forms.RadioButton
    Friend WithEvents chkSaldos As System.Windows.Forms.CheckBox
End Class
