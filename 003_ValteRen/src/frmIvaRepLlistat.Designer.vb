<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIvaRepLlistat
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
        Me.GroupBoxPeríode = New System.Windows.Forms.GroupBox
        Me.DateTimePickerZ = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerA = New System.Windows.Forms.DateTimePicker
        Me.lblDataZ = New System.Windows.Forms.Label
        Me.lblDataA = New System.Windows.Forms.Label
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox
        Me.lblNúmeroZ = New System.Windows.Forms.Label
        Me.txtNúmeroA = New System.Windows.Forms.TextBox
        Me.lblNúmeroA = New System.Windows.Forms.Label
        Me.optData = New System.Windows.Forms.RadioButton
        Me.optNúmero = New System.Windows.Forms.RadioButton
        Me.chkComprovarNumeració = New System.Windows.Forms.CheckBox
        Me.GroupBoxContinguts = New System.Windows.Forms.GroupBox
        Me.chkResum = New System.Windows.Forms.CheckBox
        Me.chkDetall = New System.Windows.Forms.CheckBox
        Me.GroupBoxFiltre = New System.Windows.Forms.GroupBox
        Me.comboNif = New System.Windows.Forms.ComboBox
        Me.comboCompte = New System.Windows.Forms.ComboBox
        Me.comboSèrie = New System.Windows.Forms.ComboBox
        Me.comboResum = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBoxAgrupar = New System.Windows.Forms.GroupBox
        Me.optGrupNO = New System.Windows.Forms.RadioButton
        Me.optGrupCompte = New System.Windows.Forms.RadioButton
        Me.optGrupSèrie = New System.Windows.Forms.RadioButton
        Me.optGrupResum = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.optGrupPaís = New System.Windows.Forms.RadioButton
        Me.comboPaís = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBoxPeríode.SuspendLayout()
        Me.GroupBoxContinguts.SuspendLayout()
        Me.GroupBoxFiltre.SuspendLayout()
        Me.GroupBoxAgrupar.SuspendLayout()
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
        Me.GroupBoxPeríode.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxPeríode.Name = "GroupBoxPeríode"
        Me.GroupBoxPeríode.Size = New System.Drawing.Size(264, 127)
        Me.GroupBoxPeríode.TabIndex = 0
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
        'chkComprovarNumeració
        '
        Me.chkComprovarNumeració.AutoSize = True
        Me.chkComprovarNumeració.Location = New System.Drawing.Point(21, 145)
        Me.chkComprovarNumeració.Name = "chkComprovarNumeració"
        Me.chkComprovarNumeració.Size = New System.Drawing.Size(248, 17)
        Me.chkComprovarNumeració.TabIndex = 1
        Me.chkComprovarNumeració.Tag = "1660.04"
        Me.chkComprovarNumeració.Text = "Comprovar la numeració correlativa de factures"
        Me.chkComprovarNumeració.UseVisualStyleBackColor = True
        Me.chkComprovarNumeració.Visible = False
        '
        'GroupBoxContinguts
        '
        Me.GroupBoxContinguts.Controls.Add(Me.chkResum)
        Me.GroupBoxContinguts.Controls.Add(Me.chkDetall)
        Me.GroupBoxContinguts.Location = New System.Drawing.Point(12, 174)
        Me.GroupBoxContinguts.Name = "GroupBoxContinguts"
        Me.GroupBoxContinguts.Size = New System.Drawing.Size(264, 78)
        Me.GroupBoxContinguts.TabIndex = 2
        Me.GroupBoxContinguts.TabStop = False
        Me.GroupBoxContinguts.Tag = "1660.001"
        Me.GroupBoxContinguts.Text = "Continguts :"
        '
        'chkResum
        '
        Me.chkResum.AutoSize = True
        Me.chkResum.Checked = True
        Me.chkResum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkResum.Location = New System.Drawing.Point(9, 51)
        Me.chkResum.Name = "chkResum"
        Me.chkResum.Size = New System.Drawing.Size(129, 17)
        Me.chkResum.TabIndex = 1
        Me.chkResum.Tag = "1660.003"
        Me.chkResum.Text = "Resum de Tipus d'Iva"
        Me.chkResum.UseVisualStyleBackColor = True
        '
        'chkDetall
        '
        Me.chkDetall.AutoSize = True
        Me.chkDetall.Checked = True
        Me.chkDetall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDetall.Location = New System.Drawing.Point(9, 24)
        Me.chkDetall.Name = "chkDetall"
        Me.chkDetall.Size = New System.Drawing.Size(163, 17)
        Me.chkDetall.TabIndex = 0
        Me.chkDetall.Tag = "1660.002"
        Me.chkDetall.Text = "Detall de factures del registre"
        Me.chkDetall.UseVisualStyleBackColor = True
        '
        'GroupBoxFiltre
        '
        Me.GroupBoxFiltre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxFiltre.Controls.Add(Me.comboPaís)
        Me.GroupBoxFiltre.Controls.Add(Me.Label1)
        Me.GroupBoxFiltre.Controls.Add(Me.comboNif)
        Me.GroupBoxFiltre.Controls.Add(Me.comboCompte)
        Me.GroupBoxFiltre.Controls.Add(Me.comboSèrie)
        Me.GroupBoxFiltre.Controls.Add(Me.comboResum)
        Me.GroupBoxFiltre.Controls.Add(Me.Label4)
        Me.GroupBoxFiltre.Controls.Add(Me.Label5)
        Me.GroupBoxFiltre.Controls.Add(Me.Label6)
        Me.GroupBoxFiltre.Controls.Add(Me.Label7)
        Me.GroupBoxFiltre.Location = New System.Drawing.Point(12, 258)
        Me.GroupBoxFiltre.Name = "GroupBoxFiltre"
        Me.GroupBoxFiltre.Size = New System.Drawing.Size(337, 127)
        Me.GroupBoxFiltre.TabIndex = 3
        Me.GroupBoxFiltre.TabStop = False
        Me.GroupBoxFiltre.Tag = "3500.004"
        Me.GroupBoxFiltre.Text = "Filtre :"
        '
        'comboNif
        '
        Me.comboNif.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboNif.FormattingEnabled = True
        Me.comboNif.Location = New System.Drawing.Point(102, 79)
        Me.comboNif.Name = "comboNif"
        Me.comboNif.Size = New System.Drawing.Size(229, 21)
        Me.comboNif.TabIndex = 7
        '
        'comboCompte
        '
        Me.comboCompte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboCompte.FormattingEnabled = True
        Me.comboCompte.Location = New System.Drawing.Point(102, 57)
        Me.comboCompte.Name = "comboCompte"
        Me.comboCompte.Size = New System.Drawing.Size(229, 21)
        Me.comboCompte.TabIndex = 5
        '
        'comboSèrie
        '
        Me.comboSèrie.FormattingEnabled = True
        Me.comboSèrie.Location = New System.Drawing.Point(102, 35)
        Me.comboSèrie.Name = "comboSèrie"
        Me.comboSèrie.Size = New System.Drawing.Size(133, 21)
        Me.comboSèrie.TabIndex = 3
        '
        'comboResum
        '
        Me.comboResum.FormattingEnabled = True
        Me.comboResum.Location = New System.Drawing.Point(102, 13)
        Me.comboResum.Name = "comboResum"
        Me.comboResum.Size = New System.Drawing.Size(94, 21)
        Me.comboResum.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "121"
        Me.Label4.Text = "NIF"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = "1660.005"
        Me.Label5.Text = "compte d'Iva"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = "120.002"
        Me.Label6.Text = "sèrie factura"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(2, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "1660.004"
        Me.Label7.Text = "codi de resum"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxAgrupar
        '
        Me.GroupBoxAgrupar.Controls.Add(Me.optGrupPaís)
        Me.GroupBoxAgrupar.Controls.Add(Me.optGrupNO)
        Me.GroupBoxAgrupar.Controls.Add(Me.optGrupCompte)
        Me.GroupBoxAgrupar.Controls.Add(Me.optGrupSèrie)
        Me.GroupBoxAgrupar.Controls.Add(Me.optGrupResum)
        Me.GroupBoxAgrupar.Location = New System.Drawing.Point(12, 391)
        Me.GroupBoxAgrupar.Name = "GroupBoxAgrupar"
        Me.GroupBoxAgrupar.Size = New System.Drawing.Size(257, 115)
        Me.GroupBoxAgrupar.TabIndex = 3
        Me.GroupBoxAgrupar.TabStop = False
        Me.GroupBoxAgrupar.Tag = "1660.02"
        Me.GroupBoxAgrupar.Text = "Agrupar i totalitzar els registres per :"
        '
        'optGrupNO
        '
        Me.optGrupNO.AutoSize = True
        Me.optGrupNO.Checked = True
        Me.optGrupNO.Location = New System.Drawing.Point(14, 92)
        Me.optGrupNO.Name = "optGrupNO"
        Me.optGrupNO.Size = New System.Drawing.Size(138, 17)
        Me.optGrupNO.TabIndex = 4
        Me.optGrupNO.TabStop = True
        Me.optGrupNO.Tag = "1660.021"
        Me.optGrupNO.Text = "NO agrupar els registres"
        Me.optGrupNO.UseVisualStyleBackColor = True
        '
        'optGrupCompte
        '
        Me.optGrupCompte.AutoSize = True
        Me.optGrupCompte.Location = New System.Drawing.Point(14, 55)
        Me.optGrupCompte.Name = "optGrupCompte"
        Me.optGrupCompte.Size = New System.Drawing.Size(86, 17)
        Me.optGrupCompte.TabIndex = 2
        Me.optGrupCompte.TabStop = True
        Me.optGrupCompte.Tag = "1660.005"
        Me.optGrupCompte.Text = "compte d'Iva"
        Me.optGrupCompte.UseVisualStyleBackColor = True
        '
        'optGrupSèrie
        '
        Me.optGrupSèrie.AutoSize = True
        Me.optGrupSèrie.Location = New System.Drawing.Point(14, 37)
        Me.optGrupSèrie.Name = "optGrupSèrie"
        Me.optGrupSèrie.Size = New System.Drawing.Size(83, 17)
        Me.optGrupSèrie.TabIndex = 1
        Me.optGrupSèrie.TabStop = True
        Me.optGrupSèrie.Tag = "120.002"
        Me.optGrupSèrie.Text = "sèrie factura"
        Me.optGrupSèrie.UseVisualStyleBackColor = True
        '
        'optGrupResum
        '
        Me.optGrupResum.AutoSize = True
        Me.optGrupResum.Location = New System.Drawing.Point(14, 19)
        Me.optGrupResum.Name = "optGrupResum"
        Me.optGrupResum.Size = New System.Drawing.Size(91, 17)
        Me.optGrupResum.TabIndex = 0
        Me.optGrupResum.TabStop = True
        Me.optGrupResum.Tag = "1660.004"
        Me.optGrupResum.Text = "codi de resum"
        Me.optGrupResum.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(130, 512)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePicker1.TabIndex = 6
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(274, 499)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 7
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 515)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optGrupPaís
        '
        Me.optGrupPaís.AutoSize = True
        Me.optGrupPaís.Location = New System.Drawing.Point(14, 73)
        Me.optGrupPaís.Name = "optGrupPaís"
        Me.optGrupPaís.Size = New System.Drawing.Size(46, 17)
        Me.optGrupPaís.TabIndex = 3
        Me.optGrupPaís.TabStop = True
        Me.optGrupPaís.Tag = "9505"
        Me.optGrupPaís.Text = "país"
        Me.optGrupPaís.UseVisualStyleBackColor = True
        '
        'comboPaís
        '
        Me.comboPaís.FormattingEnabled = True
        Me.comboPaís.Location = New System.Drawing.Point(102, 101)
        Me.comboPaís.Name = "comboPaís"
        Me.comboPaís.Size = New System.Drawing.Size(94, 21)
        Me.comboPaís.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "9505"
        Me.Label1.Text = "país"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmIvaRepLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 541)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupBoxAgrupar)
        Me.Controls.Add(Me.GroupBoxFiltre)
        Me.Controls.Add(Me.GroupBoxContinguts)
        Me.Controls.Add(Me.chkComprovarNumeració)
        Me.Controls.Add(Me.GroupBoxPeríode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(377, 600)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(377, 550)
        Me.Name = "frmIvaRepLlistat"
        Me.Tag = "1660"
        Me.Text = "Llistat del registre d'Iva Repercutit"
        Me.GroupBoxPeríode.ResumeLayout(False)
        Me.GroupBoxPeríode.PerformLayout()
        Me.GroupBoxContinguts.ResumeLayout(False)
        Me.GroupBoxContinguts.PerformLayout()
        Me.GroupBoxFiltre.ResumeLayout(False)
        Me.GroupBoxAgrupar.ResumeLayout(False)
        Me.GroupBoxAgrupar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxPeríode As System.Windows.Forms.GroupBox
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePickerZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmeroZ As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmeroA As System.Windows.Forms.Label
    Friend WithEvents chkComprovarNumeració As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxContinguts As System.Windows.Forms.GroupBox
    Friend WithEvents chkResum As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetall As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxFiltre As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents comboNif As System.Windows.Forms.ComboBox
    Friend WithEvents comboCompte As System.Windows.Forms.ComboBox
    Friend WithEvents comboSèrie As System.Windows.Forms.ComboBox
    Friend WithEvents comboResum As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxAgrupar As System.Windows.Forms.GroupBox
    Friend WithEvents optGrupNO As System.Windows.Forms.RadioButton
    Friend WithEvents optGrupCompte As System.Windows.Forms.RadioButton
    Friend WithEvents optGrupSèrie As System.Windows.Forms.RadioButton
    Friend WithEvents optGrupResum As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents optGrupPaís As System.Windows.Forms.RadioButton
    Friend WithEvents comboPaís As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
