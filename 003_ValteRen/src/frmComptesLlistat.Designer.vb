<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesLlistat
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDadesFiscals = New System.Windows.Forms.CheckBox()
        Me.chkObservacions = New System.Windows.Forms.CheckBox()
        Me.chkNif = New System.Windows.Forms.CheckBox()
        Me.chkSaldos = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optNif = New System.Windows.Forms.RadioButton()
        Me.optDescripció = New System.Windows.Forms.RadioButton()
        Me.optCodi = New System.Windows.Forms.RadioButton()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.comboNivells = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.optSenseSaldo = New System.Windows.Forms.RadioButton()
        Me.optAmbSaldo = New System.Windows.Forms.RadioButton()
        Me.optTots = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDadesFiscals)
        Me.GroupBox1.Controls.Add(Me.chkObservacions)
        Me.GroupBox1.Controls.Add(Me.chkNif)
        Me.GroupBox1.Controls.Add(Me.chkSaldos)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(407, 195)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "3010.021"
        Me.GroupBox1.Text = "Elements a imprimir"
        '
        'chkDadesFiscals
        '
        Me.chkDadesFiscals.AutoSize = True
        Me.chkDadesFiscals.Location = New System.Drawing.Point(24, 146)
        Me.chkDadesFiscals.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDadesFiscals.Name = "chkDadesFiscals"
        Me.chkDadesFiscals.Size = New System.Drawing.Size(256, 24)
        Me.chkDadesFiscals.TabIndex = 3
        Me.chkDadesFiscals.Tag = "3010.005"
        Me.chkDadesFiscals.Text = "Altres dades d'identificació fiscal"
        Me.chkDadesFiscals.UseVisualStyleBackColor = True
        '
        'chkObservacions
        '
        Me.chkObservacions.AutoSize = True
        Me.chkObservacions.Location = New System.Drawing.Point(24, 111)
        Me.chkObservacions.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkObservacions.Name = "chkObservacions"
        Me.chkObservacions.Size = New System.Drawing.Size(206, 24)
        Me.chkObservacions.TabIndex = 2
        Me.chkObservacions.Tag = "3010.004"
        Me.chkObservacions.Text = "Observacions del compte"
        Me.chkObservacions.UseVisualStyleBackColor = True
        '
        'chkNif
        '
        Me.chkNif.AutoSize = True
        Me.chkNif.Checked = True
        Me.chkNif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNif.Location = New System.Drawing.Point(24, 75)
        Me.chkNif.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNif.Name = "chkNif"
        Me.chkNif.Size = New System.Drawing.Size(54, 24)
        Me.chkNif.TabIndex = 1
        Me.chkNif.Tag = "3010.003"
        Me.chkNif.Text = "NIF"
        Me.chkNif.UseVisualStyleBackColor = True
        '
        'chkSaldos
        '
        Me.chkSaldos.AutoSize = True
        Me.chkSaldos.Checked = True
        Me.chkSaldos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaldos.Location = New System.Drawing.Point(24, 40)
        Me.chkSaldos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSaldos.Name = "chkSaldos"
        Me.chkSaldos.Size = New System.Drawing.Size(197, 24)
        Me.chkSaldos.TabIndex = 0
        Me.chkSaldos.Tag = "3010.002"
        Me.chkSaldos.Text = "Saldo global del compte"
        Me.chkSaldos.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optNif)
        Me.GroupBox2.Controls.Add(Me.optDescripció)
        Me.GroupBox2.Controls.Add(Me.optCodi)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(407, 140)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "23"
        Me.GroupBox2.Text = "Ordenació"
        '
        'optNif
        '
        Me.optNif.AutoSize = True
        Me.optNif.Location = New System.Drawing.Point(33, 100)
        Me.optNif.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optNif.Name = "optNif"
        Me.optNif.Size = New System.Drawing.Size(53, 24)
        Me.optNif.TabIndex = 2
        Me.optNif.Tag = "121"
        Me.optNif.Text = "NIF"
        Me.optNif.UseVisualStyleBackColor = True
        '
        'optDescripció
        '
        Me.optDescripció.AutoSize = True
        Me.optDescripció.Location = New System.Drawing.Point(33, 65)
        Me.optDescripció.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optDescripció.Name = "optDescripció"
        Me.optDescripció.Size = New System.Drawing.Size(101, 24)
        Me.optDescripció.TabIndex = 1
        Me.optDescripció.Tag = "10"
        Me.optDescripció.Text = "Descripció"
        Me.optDescripció.UseVisualStyleBackColor = True
        '
        'optCodi
        '
        Me.optCodi.AutoSize = True
        Me.optCodi.Checked = True
        Me.optCodi.Location = New System.Drawing.Point(33, 29)
        Me.optCodi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optCodi.Name = "optCodi"
        Me.optCodi.Size = New System.Drawing.Size(59, 24)
        Me.optCodi.TabIndex = 0
        Me.optCodi.TabStop = True
        Me.optCodi.Tag = "22"
        Me.optCodi.Text = "Codi"
        Me.optCodi.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(301, 502)
        Me.btnLlistar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(112, 48)
        Me.btnLlistar.TabIndex = 100
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.comboNivells)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtCodiZ)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtCodiA)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(6, 370)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(250, 171)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = "Seleccions{ES}Selecciones"
        Me.GroupBox3.Text = "Seleccions"
        '
        'comboNivells
        '
        Me.comboNivells.FormattingEnabled = True
        Me.comboNivells.Location = New System.Drawing.Point(183, 104)
        Me.comboNivells.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.comboNivells.Name = "comboNivells"
        Me.comboNivells.Size = New System.Drawing.Size(52, 28)
        Me.comboNivells.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(8, 105)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 25)
        Me.Label3.TabIndex = 12
        Me.Label3.Tag = "3010.001"
        Me.Label3.Text = "Comptes fins a nivell"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(143, 69)
        Me.txtCodiZ.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(92, 26)
        Me.txtCodiZ.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(11, 69)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 26)
        Me.Label2.TabIndex = 10
        Me.Label2.Tag = "22.002"
        Me.Label2.Text = "Codi superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(143, 29)
        Me.txtCodiA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(92, 26)
        Me.txtCodiA.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(11, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 26)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "22.001"
        Me.Label1.Text = "Codi inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.optSenseSaldo)
        Me.GroupBox4.Controls.Add(Me.optAmbSaldo)
        Me.GroupBox4.Controls.Add(Me.optTots)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(264, 370)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox4.Size = New System.Drawing.Size(149, 122)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = ""
        Me.GroupBox4.Text = "Saldos"
        '
        'optSenseSaldo
        '
        Me.optSenseSaldo.AutoSize = True
        Me.optSenseSaldo.Location = New System.Drawing.Point(8, 93)
        Me.optSenseSaldo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optSenseSaldo.Name = "optSenseSaldo"
        Me.optSenseSaldo.Size = New System.Drawing.Size(115, 24)
        Me.optSenseSaldo.TabIndex = 2
        Me.optSenseSaldo.Tag = "Sense saldo{ES}Sin saldo"
        Me.optSenseSaldo.Text = "Sense saldo"
        Me.optSenseSaldo.UseVisualStyleBackColor = True
        '
        'optAmbSaldo
        '
        Me.optAmbSaldo.AutoSize = True
        Me.optAmbSaldo.Location = New System.Drawing.Point(8, 58)
        Me.optAmbSaldo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optAmbSaldo.Name = "optAmbSaldo"
        Me.optAmbSaldo.Size = New System.Drawing.Size(102, 24)
        Me.optAmbSaldo.TabIndex = 1
        Me.optAmbSaldo.Tag = "Amb saldo{ES}Con saldo"
        Me.optAmbSaldo.Text = "Amb saldo"
        Me.optAmbSaldo.UseVisualStyleBackColor = True
        '
        'optTots
        '
        Me.optTots.AutoSize = True
        Me.optTots.Checked = True
        Me.optTots.Location = New System.Drawing.Point(8, 22)
        Me.optTots.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optTots.Name = "optTots"
        Me.optTots.Size = New System.Drawing.Size(58, 24)
        Me.optTots.TabIndex = 0
        Me.optTots.TabStop = True
        Me.optTots.Tag = "Tots{ES}Todos"
        Me.optTots.Text = "Tots"
        Me.optTots.UseVisualStyleBackColor = True
        '
        'frmComptesLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(426, 555)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(442, 594)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(442, 594)
        Me.Name = "frmComptesLlistat"
        Me.Tag = "3010"
        Me.Text = "Llistat del Pla de Comptes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkDadesFiscals As CheckBox
    Friend WithEvents chkObservacions As CheckBox
    Friend WithEvents chkNif As CheckBox
    Friend WithEvents chkSaldos As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents optNif As RadioButton
    Friend WithEvents optDescripció As RadioButton
    Friend WithEvents optCodi As RadioButton
    Friend WithEvents btnLlistar As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents comboNivells As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCodiZ As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtCodiA As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents optSenseSaldo As RadioButton
    Friend WithEvents optAmbSaldo As RadioButton
    Friend WithEvents optTots As RadioButton
End Class
