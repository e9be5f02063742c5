<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRetenIRPFLlistat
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
        Me.GroupBoxPeríode = New System.Windows.Forms.GroupBox()
        Me.DateTimePickerZ = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerA = New System.Windows.Forms.DateTimePicker()
        Me.lblDataZ = New System.Windows.Forms.Label()
        Me.lblDataA = New System.Windows.Forms.Label()
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox()
        Me.lblNúmeroZ = New System.Windows.Forms.Label()
        Me.txtNúmeroA = New System.Windows.Forms.TextBox()
        Me.lblNúmeroA = New System.Windows.Forms.Label()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.optNúmero = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optResumPerceptors = New System.Windows.Forms.RadioButton()
        Me.optLlistatRegistre = New System.Windows.Forms.RadioButton()
        Me.GroupBoxFiltre = New System.Windows.Forms.GroupBox()
        Me.comboClaves = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboNif = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpOrdenar = New System.Windows.Forms.GroupBox()
        Me.optOrdClave = New System.Windows.Forms.RadioButton()
        Me.optOrdNIF = New System.Windows.Forms.RadioButton()
        Me.optOrdNom = New System.Windows.Forms.RadioButton()
        Me.optOrdData = New System.Windows.Forms.RadioButton()
        Me.optOrdNúmero = New System.Windows.Forms.RadioButton()
        Me.DateTimePickerImpr = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.GroupBoxPeríode.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxFiltre.SuspendLayout()
        Me.grpOrdenar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxPeríode
        '
        Me.GroupBoxPeríode.Controls.Add(Me.DateTimePickerZ)
        Me.GroupBoxPeríode.Controls.Add(Me.DateTimePickerA)
        Me.GroupBoxPeríode.Controls.Add(Me.lblDataZ)
        Me.GroupBoxPeríode.Controls.Add(Me.lblDataA)
        Me.GroupBoxPeríode.Controls.Add(Me.txtNúmeroZ)
        Me.GroupBoxPeríode.Controls.Add(Me.lblNúmeroZ)
        Me.GroupBoxPeríode.Controls.Add(Me.txtNúmeroA)
        Me.GroupBoxPeríode.Controls.Add(Me.lblNúmeroA)
        Me.GroupBoxPeríode.Controls.Add(Me.optData)
        Me.GroupBoxPeríode.Controls.Add(Me.optNúmero)
        Me.GroupBoxPeríode.Location = New System.Drawing.Point(12, 96)
        Me.GroupBoxPeríode.Name = "GroupBoxPeríode"
        Me.GroupBoxPeríode.Size = New System.Drawing.Size(264, 127)
        Me.GroupBoxPeríode.TabIndex = 9
        Me.GroupBoxPeríode.TabStop = False
        Me.GroupBoxPeríode.Tag = "1660.01"
        Me.GroupBoxPeríode.Text = "Selecció del període :"
        '
        'DateTimePickerZ
        '
        Me.DateTimePickerZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerZ.Location = New System.Drawing.Point(170, 99)
        Me.DateTimePickerZ.Name = "DateTimePickerZ"
        Me.DateTimePickerZ.Size = New System.Drawing.Size(87, 20)
        Me.DateTimePickerZ.TabIndex = 9
        Me.DateTimePickerZ.Visible = False
        '
        'DateTimePickerA
        '
        Me.DateTimePickerA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerA.Location = New System.Drawing.Point(170, 76)
        Me.DateTimePickerA.Name = "DateTimePickerA"
        Me.DateTimePickerA.Size = New System.Drawing.Size(87, 20)
        Me.DateTimePickerA.TabIndex = 7
        Me.DateTimePickerA.Visible = False
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(84, 102)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 8
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDataZ.Visible = False
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(84, 80)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 6
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDataA.Visible = False
        '
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(170, 41)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(63, 20)
        Me.txtNúmeroZ.TabIndex = 4
        '
        'lblNúmeroZ
        '
        Me.lblNúmeroZ.Location = New System.Drawing.Point(84, 44)
        Me.lblNúmeroZ.Name = "lblNúmeroZ"
        Me.lblNúmeroZ.Size = New System.Drawing.Size(86, 13)
        Me.lblNúmeroZ.TabIndex = 3
        Me.lblNúmeroZ.Tag = "7.012"
        Me.lblNúmeroZ.Text = "número final"
        Me.lblNúmeroZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(170, 19)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(63, 20)
        Me.txtNúmeroA.TabIndex = 2
        '
        'lblNúmeroA
        '
        Me.lblNúmeroA.Location = New System.Drawing.Point(84, 22)
        Me.lblNúmeroA.Name = "lblNúmeroA"
        Me.lblNúmeroA.Size = New System.Drawing.Size(86, 13)
        Me.lblNúmeroA.TabIndex = 1
        Me.lblNúmeroA.Tag = "7.011"
        Me.lblNúmeroA.Text = "número inicial"
        Me.lblNúmeroA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optData
        '
        Me.optData.AutoSize = True
        Me.optData.Location = New System.Drawing.Point(9, 84)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(64, 17)
        Me.optData.TabIndex = 5
        Me.optData.Tag = "1660.012"
        Me.optData.Text = "per data"
        Me.optData.UseVisualStyleBackColor = True
        '
        'optNúmero
        '
        Me.optNúmero.AutoSize = True
        Me.optNúmero.Checked = True
        Me.optNúmero.Location = New System.Drawing.Point(9, 28)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(78, 17)
        Me.optNúmero.TabIndex = 0
        Me.optNúmero.TabStop = True
        Me.optNúmero.Tag = "1660.011"
        Me.optNúmero.Text = "per número"
        Me.optNúmero.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optResumPerceptors)
        Me.GroupBox1.Controls.Add(Me.optLlistatRegistre)
        Me.GroupBox1.Location = New System.Drawing.Point(80, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 67)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "1940.003"
        Me.GroupBox1.Text = "Tipus de Llistat"
        '
        'optResumPerceptors
        '
        Me.optResumPerceptors.AutoSize = True
        Me.optResumPerceptors.Location = New System.Drawing.Point(16, 42)
        Me.optResumPerceptors.Name = "optResumPerceptors"
        Me.optResumPerceptors.Size = New System.Drawing.Size(164, 17)
        Me.optResumPerceptors.TabIndex = 1
        Me.optResumPerceptors.Tag = "2240.002"
        Me.optResumPerceptors.Text = "Resum general de perceptors"
        Me.optResumPerceptors.UseVisualStyleBackColor = True
        '
        'optLlistatRegistre
        '
        Me.optLlistatRegistre.AutoSize = True
        Me.optLlistatRegistre.Checked = True
        Me.optLlistatRegistre.Location = New System.Drawing.Point(16, 19)
        Me.optLlistatRegistre.Name = "optLlistatRegistre"
        Me.optLlistatRegistre.Size = New System.Drawing.Size(106, 17)
        Me.optLlistatRegistre.TabIndex = 0
        Me.optLlistatRegistre.TabStop = True
        Me.optLlistatRegistre.Tag = "2240.001"
        Me.optLlistatRegistre.Text = "Llistat del registre"
        Me.optLlistatRegistre.UseVisualStyleBackColor = True
        '
        'GroupBoxFiltre
        '
        Me.GroupBoxFiltre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFiltre.Controls.Add(Me.comboClaves)
        Me.GroupBoxFiltre.Controls.Add(Me.Label3)
        Me.GroupBoxFiltre.Controls.Add(Me.comboNif)
        Me.GroupBoxFiltre.Controls.Add(Me.Label4)
        Me.GroupBoxFiltre.Location = New System.Drawing.Point(12, 229)
        Me.GroupBoxFiltre.Name = "GroupBoxFiltre"
        Me.GroupBoxFiltre.Size = New System.Drawing.Size(369, 92)
        Me.GroupBoxFiltre.TabIndex = 12
        Me.GroupBoxFiltre.TabStop = False
        Me.GroupBoxFiltre.Tag = "3500.004"
        Me.GroupBoxFiltre.Text = "Filtre :"
        '
        'comboClaves
        '
        Me.comboClaves.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboClaves.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboClaves.FormattingEnabled = True
        Me.comboClaves.Location = New System.Drawing.Point(6, 66)
        Me.comboClaves.Name = "comboClaves"
        Me.comboClaves.Size = New System.Drawing.Size(357, 22)
        Me.comboClaves.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Tag = "9510"
        Me.Label3.Text = "Clave de percepció"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comboNif
        '
        Me.comboNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboNif.FormattingEnabled = True
        Me.comboNif.Location = New System.Drawing.Point(37, 19)
        Me.comboNif.Name = "comboNif"
        Me.comboNif.Size = New System.Drawing.Size(326, 22)
        Me.comboNif.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "121"
        Me.Label4.Text = "NIF"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpOrdenar
        '
        Me.grpOrdenar.Controls.Add(Me.optOrdClave)
        Me.grpOrdenar.Controls.Add(Me.optOrdNIF)
        Me.grpOrdenar.Controls.Add(Me.optOrdNom)
        Me.grpOrdenar.Controls.Add(Me.optOrdData)
        Me.grpOrdenar.Controls.Add(Me.optOrdNúmero)
        Me.grpOrdenar.Location = New System.Drawing.Point(282, 96)
        Me.grpOrdenar.Name = "grpOrdenar"
        Me.grpOrdenar.Size = New System.Drawing.Size(99, 127)
        Me.grpOrdenar.TabIndex = 13
        Me.grpOrdenar.TabStop = False
        Me.grpOrdenar.Tag = "23"
        Me.grpOrdenar.Text = "Ordenació"
        '
        'optOrdClave
        '
        Me.optOrdClave.AutoSize = True
        Me.optOrdClave.Location = New System.Drawing.Point(14, 88)
        Me.optOrdClave.Name = "optOrdClave"
        Me.optOrdClave.Size = New System.Drawing.Size(52, 17)
        Me.optOrdClave.TabIndex = 5
        Me.optOrdClave.Tag = "9510"
        Me.optOrdClave.Text = "Clave"
        Me.optOrdClave.UseVisualStyleBackColor = True
        '
        'optOrdNIF
        '
        Me.optOrdNIF.AutoSize = True
        Me.optOrdNIF.Location = New System.Drawing.Point(14, 53)
        Me.optOrdNIF.Name = "optOrdNIF"
        Me.optOrdNIF.Size = New System.Drawing.Size(42, 17)
        Me.optOrdNIF.TabIndex = 4
        Me.optOrdNIF.Tag = "121"
        Me.optOrdNIF.Text = "NIF"
        Me.optOrdNIF.UseVisualStyleBackColor = True
        '
        'optOrdNom
        '
        Me.optOrdNom.AutoSize = True
        Me.optOrdNom.Location = New System.Drawing.Point(14, 70)
        Me.optOrdNom.Name = "optOrdNom"
        Me.optOrdNom.Size = New System.Drawing.Size(47, 17)
        Me.optOrdNom.TabIndex = 3
        Me.optOrdNom.Tag = "29"
        Me.optOrdNom.Text = "Nom"
        Me.optOrdNom.UseVisualStyleBackColor = True
        '
        'optOrdData
        '
        Me.optOrdData.AutoSize = True
        Me.optOrdData.Location = New System.Drawing.Point(14, 36)
        Me.optOrdData.Name = "optOrdData"
        Me.optOrdData.Size = New System.Drawing.Size(48, 17)
        Me.optOrdData.TabIndex = 2
        Me.optOrdData.Tag = "8"
        Me.optOrdData.Text = "Data"
        Me.optOrdData.UseVisualStyleBackColor = True
        '
        'optOrdNúmero
        '
        Me.optOrdNúmero.AutoSize = True
        Me.optOrdNúmero.Checked = True
        Me.optOrdNúmero.Location = New System.Drawing.Point(14, 19)
        Me.optOrdNúmero.Name = "optOrdNúmero"
        Me.optOrdNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optOrdNúmero.TabIndex = 0
        Me.optOrdNúmero.TabStop = True
        Me.optOrdNúmero.Tag = "7"
        Me.optOrdNúmero.Text = "Número"
        Me.optOrdNúmero.UseVisualStyleBackColor = True
        '
        'DateTimePickerImpr
        '
        Me.DateTimePickerImpr.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerImpr.Location = New System.Drawing.Point(134, 328)
        Me.DateTimePickerImpr.Name = "DateTimePickerImpr"
        Me.DateTimePickerImpr.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePickerImpr.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 331)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(306, 324)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 18
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'frmRetenIRPFLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 361)
        Me.Controls.Add(Me.DateTimePickerImpr)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.grpOrdenar)
        Me.Controls.Add(Me.GroupBoxFiltre)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxPeríode)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmRetenIRPFLlistat"
        Me.Tag = "2240"
        Me.Text = "Llistats i Resums del registre de Retencions"
        Me.GroupBoxPeríode.ResumeLayout(False)
        Me.GroupBoxPeríode.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxFiltre.ResumeLayout(False)
        Me.grpOrdenar.ResumeLayout(False)
        Me.grpOrdenar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxPeríode As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePickerZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmeroZ As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmeroA As System.Windows.Forms.Label
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optResumPerceptors As System.Windows.Forms.RadioButton
    Friend WithEvents optLlistatRegistre As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxFiltre As System.Windows.Forms.GroupBox
    Friend WithEvents comboNif As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboClaves As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpOrdenar As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdClave As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdNIF As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdNom As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdData As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePickerImpr As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
End Class
