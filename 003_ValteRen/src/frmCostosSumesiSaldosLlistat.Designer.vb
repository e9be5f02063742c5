<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostosSumesiSaldosLlistat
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCostosSumesiSaldosLlistat))
    Me.txtCentreZ = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.txtCentreA = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.btnTriaCentreZ = New System.Windows.Forms.Button
    Me.btnTriaCentreA = New System.Windows.Forms.Button
    Me.txtCodiZ = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtCodiA = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.lblProcésEnCurs = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.comboNivellsZ = New System.Windows.Forms.ComboBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.lblColorNeg = New System.Windows.Forms.Label
    Me.chkColorSigne = New System.Windows.Forms.CheckBox
    Me.lblColorSigne = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.chkInactius = New System.Windows.Forms.CheckBox
    Me.chkVerificació = New System.Windows.Forms.CheckBox
    Me.Label14 = New System.Windows.Forms.Label
    Me.btnLlistar = New System.Windows.Forms.Button
    Me.lblPeríode = New System.Windows.Forms.Label
    Me.ListPeriodes = New System.Windows.Forms.ListBox
    Me.SuspendLayout()
    '
    'txtCentreZ
    '
    Me.txtCentreZ.Location = New System.Drawing.Point(160, 34)
    Me.txtCentreZ.Name = "txtCentreZ"
    Me.txtCentreZ.Size = New System.Drawing.Size(86, 20)
    Me.txtCentreZ.TabIndex = 123
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(29, 37)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(131, 13)
    Me.Label2.TabIndex = 122
    Me.Label2.Tag = "12.012"
    Me.Label2.Text = "Centre de Cost Superior"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtCentreA
    '
    Me.txtCentreA.Location = New System.Drawing.Point(160, 12)
    Me.txtCentreA.Name = "txtCentreA"
    Me.txtCentreA.Size = New System.Drawing.Size(86, 20)
    Me.txtCentreA.TabIndex = 121
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(32, 15)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(128, 13)
    Me.Label1.TabIndex = 120
    Me.Label1.Tag = "12.011"
    Me.Label1.Text = "Centre de Cost Inferior"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnTriaCentreZ
    '
    Me.btnTriaCentreZ.AutoSize = True
    Me.btnTriaCentreZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaCentreZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaCentreZ.Image = CType(resources.GetObject("btnTriaCentreZ.Image"), System.Drawing.Image)
    Me.btnTriaCentreZ.Location = New System.Drawing.Point(250, 32)
    Me.btnTriaCentreZ.Name = "btnTriaCentreZ"
    Me.btnTriaCentreZ.Size = New System.Drawing.Size(25, 22)
    Me.btnTriaCentreZ.TabIndex = 125
    Me.btnTriaCentreZ.UseVisualStyleBackColor = True
    '
    'btnTriaCentreA
    '
    Me.btnTriaCentreA.AutoSize = True
    Me.btnTriaCentreA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaCentreA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaCentreA.Image = CType(resources.GetObject("btnTriaCentreA.Image"), System.Drawing.Image)
    Me.btnTriaCentreA.Location = New System.Drawing.Point(250, 10)
    Me.btnTriaCentreA.Name = "btnTriaCentreA"
    Me.btnTriaCentreA.Size = New System.Drawing.Size(25, 22)
    Me.btnTriaCentreA.TabIndex = 124
    Me.btnTriaCentreA.UseVisualStyleBackColor = True
    '
    'txtCodiZ
    '
    Me.txtCodiZ.Location = New System.Drawing.Point(160, 96)
    Me.txtCodiZ.Name = "txtCodiZ"
    Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
    Me.txtCodiZ.TabIndex = 129
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(63, 99)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(97, 13)
    Me.Label3.TabIndex = 128
    Me.Label3.Tag = "22.002"
    Me.Label3.Text = "Codi superior"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtCodiA
    '
    Me.txtCodiA.Location = New System.Drawing.Point(160, 74)
    Me.txtCodiA.Name = "txtCodiA"
    Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
    Me.txtCodiA.TabIndex = 127
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(63, 77)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(97, 13)
    Me.Label4.TabIndex = 126
    Me.Label4.Tag = "22.001"
    Me.Label4.Text = "Codi inferior"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblProcésEnCurs
    '
    Me.lblProcésEnCurs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PowderBlue
    Me.lblProcésEnCurs.Location = New System.Drawing.Point(0, 310)
    Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
    Me.lblProcésEnCurs.Size = New System.Drawing.Size(502, 19)
    Me.lblProcésEnCurs.TabIndex = 130
    Me.lblProcésEnCurs.Text = "-"
    Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(201, 139)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(33, 13)
    Me.Label6.TabIndex = 133
    Me.Label6.Tag = "37"
    Me.Label6.Text = "dígits"
    '
    'comboNivellsZ
    '
    Me.comboNivellsZ.FormattingEnabled = True
    Me.comboNivellsZ.Location = New System.Drawing.Point(160, 136)
    Me.comboNivellsZ.Name = "comboNivellsZ"
    Me.comboNivellsZ.Size = New System.Drawing.Size(36, 21)
    Me.comboNivellsZ.TabIndex = 132
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(38, 139)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(122, 13)
    Me.Label5.TabIndex = 131
    Me.Label5.Tag = "3010.001"
    Me.Label5.Text = "Comptes fins a nivell"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label9
    '
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.Color.Blue
    Me.Label9.Location = New System.Drawing.Point(264, 189)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(33, 16)
    Me.Label9.TabIndex = 140
    Me.Label9.Text = "1,23"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label8
    '
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(232, 189)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(33, 16)
    Me.Label8.TabIndex = 139
    Me.Label8.Text = "0,00"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblColorNeg
    '
    Me.lblColorNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblColorNeg.ForeColor = System.Drawing.Color.Red
    Me.lblColorNeg.Location = New System.Drawing.Point(195, 189)
    Me.lblColorNeg.Name = "lblColorNeg"
    Me.lblColorNeg.Size = New System.Drawing.Size(37, 16)
    Me.lblColorNeg.TabIndex = 138
    Me.lblColorNeg.Text = "-1,23"
    Me.lblColorNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'chkColorSigne
    '
    Me.chkColorSigne.AutoSize = True
    Me.chkColorSigne.Checked = True
    Me.chkColorSigne.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkColorSigne.Location = New System.Drawing.Point(174, 191)
    Me.chkColorSigne.Name = "chkColorSigne"
    Me.chkColorSigne.Size = New System.Drawing.Size(15, 14)
    Me.chkColorSigne.TabIndex = 137
    Me.chkColorSigne.Tag = ""
    Me.chkColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkColorSigne.UseVisualStyleBackColor = True
    '
    'lblColorSigne
    '
    Me.lblColorSigne.Location = New System.Drawing.Point(51, 190)
    Me.lblColorSigne.Name = "lblColorSigne"
    Me.lblColorSigne.Size = New System.Drawing.Size(123, 14)
    Me.lblColorSigne.TabIndex = 136
    Me.lblColorSigne.Tag = "3400.411"
    Me.lblColorSigne.Text = "Acolorir segons signe"
    Me.lblColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(51, 166)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(123, 14)
    Me.Label7.TabIndex = 135
    Me.Label7.Tag = "3400.401"
    Me.Label7.Text = "Llistar comptes inactius"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'chkInactius
    '
    Me.chkInactius.AutoSize = True
    Me.chkInactius.Location = New System.Drawing.Point(174, 166)
    Me.chkInactius.Name = "chkInactius"
    Me.chkInactius.Size = New System.Drawing.Size(15, 14)
    Me.chkInactius.TabIndex = 134
    Me.chkInactius.Tag = ""
    Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkInactius.UseVisualStyleBackColor = True
    '
    'chkVerificació
    '
    Me.chkVerificació.AutoSize = True
    Me.chkVerificació.Checked = True
    Me.chkVerificació.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkVerificació.Location = New System.Drawing.Point(226, 231)
    Me.chkVerificació.Name = "chkVerificació"
    Me.chkVerificació.Size = New System.Drawing.Size(15, 14)
    Me.chkVerificació.TabIndex = 142
    Me.chkVerificació.Tag = ""
    Me.chkVerificació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkVerificació.UseVisualStyleBackColor = True
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(28, 230)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(195, 14)
    Me.Label14.TabIndex = 141
    Me.Label14.Tag = "3200.001"
    Me.Label14.Text = "Verificar valors del pla de comptes"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnLlistar
    '
    Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.btnLlistar.Location = New System.Drawing.Point(416, 276)
    Me.btnLlistar.Name = "btnLlistar"
    Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
    Me.btnLlistar.TabIndex = 145
    Me.btnLlistar.Tag = "91.001"
    Me.btnLlistar.Text = "&Llistar"
    Me.btnLlistar.UseVisualStyleBackColor = False
    '
    'lblPeríode
    '
    Me.lblPeríode.AutoSize = True
    Me.lblPeríode.Location = New System.Drawing.Point(328, -1)
    Me.lblPeríode.Name = "lblPeríode"
    Me.lblPeríode.Size = New System.Drawing.Size(45, 13)
    Me.lblPeríode.TabIndex = 144
    Me.lblPeríode.Tag = "36.001"
    Me.lblPeríode.Text = "Període"
    '
    'ListPeriodes
    '
    Me.ListPeriodes.FormattingEnabled = True
    Me.ListPeriodes.Location = New System.Drawing.Point(331, 15)
    Me.ListPeriodes.Name = "ListPeriodes"
    Me.ListPeriodes.Size = New System.Drawing.Size(160, 212)
    Me.ListPeriodes.TabIndex = 143
    '
    'frmCostosSumesiSaldosLlistat
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(503, 338)
    Me.Controls.Add(Me.btnLlistar)
    Me.Controls.Add(Me.lblPeríode)
    Me.Controls.Add(Me.ListPeriodes)
    Me.Controls.Add(Me.chkVerificació)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.lblColorNeg)
    Me.Controls.Add(Me.chkColorSigne)
    Me.Controls.Add(Me.lblColorSigne)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.chkInactius)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.comboNivellsZ)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.lblProcésEnCurs)
    Me.Controls.Add(Me.txtCodiZ)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.txtCodiA)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.btnTriaCentreZ)
    Me.Controls.Add(Me.btnTriaCentreA)
    Me.Controls.Add(Me.txtCentreZ)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.txtCentreA)
    Me.Controls.Add(Me.Label1)
    Me.Name = "frmCostosSumesiSaldosLlistat"
    Me.Tag = "3200"
    Me.Text = "Impressió del Balanç de Sumes i Saldos (Centres de Cost)"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnTriaCentreZ As System.Windows.Forms.Button
  Friend WithEvents btnTriaCentreA As System.Windows.Forms.Button
  Friend WithEvents txtCentreZ As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtCentreA As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents comboNivellsZ As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents lblColorNeg As System.Windows.Forms.Label
  Friend WithEvents chkColorSigne As System.Windows.Forms.CheckBox
  Friend WithEvents lblColorSigne As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents chkInactius As System.Windows.Forms.CheckBox
  Friend WithEvents chkVerificació As System.Windows.Forms.CheckBox
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents btnLlistar As System.Windows.Forms.Button
  Friend WithEvents lblPeríode As System.Windows.Forms.Label
  Friend WithEvents ListPeriodes As System.Windows.Forms.ListBox
End Class
