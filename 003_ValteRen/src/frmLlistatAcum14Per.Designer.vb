<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLlistatAcum14Per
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLlistatAcum14Per))
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkVerificació = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkInactius = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.comboNivellsZ = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.comboNivellsA = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCodiZ = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCodiA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnTriaCompteZ = New System.Windows.Forms.Button
        Me.btnTriaCompteA = New System.Windows.Forms.Button
        Me.grpConceptes = New System.Windows.Forms.GroupBox
        Me.chkDeureMensual = New System.Windows.Forms.CheckBox
        Me.chkHaverMensual = New System.Windows.Forms.CheckBox
        Me.chkSaldoMensual = New System.Windows.Forms.CheckBox
        Me.chkSaldoAcumAnual = New System.Windows.Forms.CheckBox
        Me.chkHaverAcumAnual = New System.Windows.Forms.CheckBox
        Me.chkDeureAcumAnual = New System.Windows.Forms.CheckBox
        Me.grpConceptes.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PowderBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(-2, 214)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(439, 19)
        Me.lblProcésEnCurs.TabIndex = 123
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(130, 189)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePicker1.TabIndex = 122
        '
        'btnLlistar
        '
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(363, 172)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 121
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(14, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 120
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVerificació
        '
        Me.chkVerificació.AutoSize = True
        Me.chkVerificació.Checked = True
        Me.chkVerificació.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerificació.Location = New System.Drawing.Point(196, 169)
        Me.chkVerificació.Name = "chkVerificació"
        Me.chkVerificació.Size = New System.Drawing.Size(15, 14)
        Me.chkVerificació.TabIndex = 119
        Me.chkVerificació.Tag = ""
        Me.chkVerificació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVerificació.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(-2, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 14)
        Me.Label14.TabIndex = 118
        Me.Label14.Tag = "3200.001"
        Me.Label14.Text = "Verificar valors del pla de comptes"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 14)
        Me.Label7.TabIndex = 117
        Me.Label7.Tag = "3400.401"
        Me.Label7.Text = "Llistar comptes inactius"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkInactius
        '
        Me.chkInactius.AutoSize = True
        Me.chkInactius.Location = New System.Drawing.Point(130, 141)
        Me.chkInactius.Name = "chkInactius"
        Me.chkInactius.Size = New System.Drawing.Size(15, 14)
        Me.chkInactius.TabIndex = 116
        Me.chkInactius.Tag = ""
        Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInactius.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(171, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 115
        Me.Label6.Tag = "37"
        Me.Label6.Text = "dígits"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(171, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 114
        Me.Label5.Tag = "37"
        Me.Label5.Text = "dígits"
        '
        'comboNivellsZ
        '
        Me.comboNivellsZ.FormattingEnabled = True
        Me.comboNivellsZ.Location = New System.Drawing.Point(130, 104)
        Me.comboNivellsZ.Name = "comboNivellsZ"
        Me.comboNivellsZ.Size = New System.Drawing.Size(36, 21)
        Me.comboNivellsZ.TabIndex = 113
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 112
        Me.Label4.Tag = "3010.001"
        Me.Label4.Text = "Comptes fins a nivell"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboNivellsA
        '
        Me.comboNivellsA.FormattingEnabled = True
        Me.comboNivellsA.Location = New System.Drawing.Point(130, 77)
        Me.comboNivellsA.Name = "comboNivellsA"
        Me.comboNivellsA.Size = New System.Drawing.Size(36, 21)
        Me.comboNivellsA.TabIndex = 111
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 110
        Me.Label3.Tag = "3010.011"
        Me.Label3.Text = "Comptes des del nivell"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(130, 34)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiZ.TabIndex = 109
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(33, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 108
        Me.Label2.Tag = "22.002"
        Me.Label2.Text = "Codi superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(130, 12)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 107
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(33, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 106
        Me.Label1.Tag = "22.001"
        Me.Label1.Text = "Codi inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(196, 32)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 125
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(196, 10)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 124
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'grpConceptes
        '
        Me.grpConceptes.Controls.Add(Me.chkSaldoAcumAnual)
        Me.grpConceptes.Controls.Add(Me.chkHaverAcumAnual)
        Me.grpConceptes.Controls.Add(Me.chkDeureAcumAnual)
        Me.grpConceptes.Controls.Add(Me.chkSaldoMensual)
        Me.grpConceptes.Controls.Add(Me.chkHaverMensual)
        Me.grpConceptes.Controls.Add(Me.chkDeureMensual)
        Me.grpConceptes.Location = New System.Drawing.Point(253, 5)
        Me.grpConceptes.Name = "grpConceptes"
        Me.grpConceptes.Size = New System.Drawing.Size(185, 161)
        Me.grpConceptes.TabIndex = 126
        Me.grpConceptes.TabStop = False
        Me.grpConceptes.Tag = "1037.001"
        Me.grpConceptes.Text = "Conceptes a llistar :"
        '
        'chkDeureMensual
        '
        Me.chkDeureMensual.AutoSize = True
        Me.chkDeureMensual.Checked = True
        Me.chkDeureMensual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeureMensual.Location = New System.Drawing.Point(8, 24)
        Me.chkDeureMensual.Name = "chkDeureMensual"
        Me.chkDeureMensual.Size = New System.Drawing.Size(97, 17)
        Me.chkDeureMensual.TabIndex = 0
        Me.chkDeureMensual.Tag = "1037.011"
        Me.chkDeureMensual.Text = "Deure mensual"
        Me.chkDeureMensual.UseVisualStyleBackColor = True
        '
        'chkHaverMensual
        '
        Me.chkHaverMensual.AutoSize = True
        Me.chkHaverMensual.Checked = True
        Me.chkHaverMensual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHaverMensual.Location = New System.Drawing.Point(8, 44)
        Me.chkHaverMensual.Name = "chkHaverMensual"
        Me.chkHaverMensual.Size = New System.Drawing.Size(97, 17)
        Me.chkHaverMensual.TabIndex = 1
        Me.chkHaverMensual.Tag = "1037.012"
        Me.chkHaverMensual.Text = "Haver mensual"
        Me.chkHaverMensual.UseVisualStyleBackColor = True
        '
        'chkSaldoMensual
        '
        Me.chkSaldoMensual.AutoSize = True
        Me.chkSaldoMensual.Checked = True
        Me.chkSaldoMensual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaldoMensual.Location = New System.Drawing.Point(8, 64)
        Me.chkSaldoMensual.Name = "chkSaldoMensual"
        Me.chkSaldoMensual.Size = New System.Drawing.Size(95, 17)
        Me.chkSaldoMensual.TabIndex = 2
        Me.chkSaldoMensual.Tag = "1037.013"
        Me.chkSaldoMensual.Text = "Saldo mensual"
        Me.chkSaldoMensual.UseVisualStyleBackColor = True
        '
        'chkSaldoAcumAnual
        '
        Me.chkSaldoAcumAnual.AutoSize = True
        Me.chkSaldoAcumAnual.Checked = True
        Me.chkSaldoAcumAnual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaldoAcumAnual.Location = New System.Drawing.Point(8, 133)
        Me.chkSaldoAcumAnual.Name = "chkSaldoAcumAnual"
        Me.chkSaldoAcumAnual.Size = New System.Drawing.Size(128, 17)
        Me.chkSaldoAcumAnual.TabIndex = 5
        Me.chkSaldoAcumAnual.Tag = "1037.016"
        Me.chkSaldoAcumAnual.Text = "Saldo acumulat anual"
        Me.chkSaldoAcumAnual.UseVisualStyleBackColor = True
        '
        'chkHaverAcumAnual
        '
        Me.chkHaverAcumAnual.AutoSize = True
        Me.chkHaverAcumAnual.Checked = True
        Me.chkHaverAcumAnual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHaverAcumAnual.Location = New System.Drawing.Point(8, 113)
        Me.chkHaverAcumAnual.Name = "chkHaverAcumAnual"
        Me.chkHaverAcumAnual.Size = New System.Drawing.Size(130, 17)
        Me.chkHaverAcumAnual.TabIndex = 4
        Me.chkHaverAcumAnual.Tag = "1037.015"
        Me.chkHaverAcumAnual.Text = "Haver acumulat anual"
        Me.chkHaverAcumAnual.UseVisualStyleBackColor = True
        '
        'chkDeureAcumAnual
        '
        Me.chkDeureAcumAnual.AutoSize = True
        Me.chkDeureAcumAnual.Checked = True
        Me.chkDeureAcumAnual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeureAcumAnual.Location = New System.Drawing.Point(8, 93)
        Me.chkDeureAcumAnual.Name = "chkDeureAcumAnual"
        Me.chkDeureAcumAnual.Size = New System.Drawing.Size(130, 17)
        Me.chkDeureAcumAnual.TabIndex = 3
        Me.chkDeureAcumAnual.Tag = "1037.014"
        Me.chkDeureAcumAnual.Text = "Deure acumulat anual"
        Me.chkDeureAcumAnual.UseVisualStyleBackColor = True
        '
        'frmLlistatAcum14Per
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(449, 242)
        Me.Controls.Add(Me.grpConceptes)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.chkVerificació)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkInactius)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.comboNivellsZ)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.comboNivellsA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(465, 280)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(465, 280)
        Me.Name = "frmLlistatAcum14Per"
        Me.Tag = "1037"
        Me.Text = "Valors acumulats 14 Periodes"
        Me.grpConceptes.ResumeLayout(False)
        Me.grpConceptes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkVerificació As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkInactius As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents comboNivellsZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboNivellsA As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpConceptes As System.Windows.Forms.GroupBox
    Friend WithEvents chkSaldoMensual As System.Windows.Forms.CheckBox
    Friend WithEvents chkHaverMensual As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeureMensual As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaldoAcumAnual As System.Windows.Forms.CheckBox
    Friend WithEvents chkHaverAcumAnual As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeureAcumAnual As System.Windows.Forms.CheckBox
End Class
