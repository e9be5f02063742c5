<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSumesiSaldosLlistat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSumesiSaldosLlistat))
        Me.comboNivellsA = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboNivellsZ = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ListPeriodes = New System.Windows.Forms.ListBox()
        Me.lblPeríode = New System.Windows.Forms.Label()
        Me.chkInactius = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblColorSigne = New System.Windows.Forms.Label()
        Me.chkColorSigne = New System.Windows.Forms.CheckBox()
        Me.lblColorNeg = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSaldoA = New System.Windows.Forms.TextBox()
        Me.lblMonedaA = New System.Windows.Forms.Label()
        Me.lblMonedaZ = New System.Windows.Forms.Label()
        Me.txtSaldoZ = New System.Windows.Forms.TextBox()
        Me.chkVerificació = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkOcultarSaldoZero = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNum1aPag = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.grpComparatiu = New System.Windows.Forms.GroupBox()
        Me.comboMesos = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblComparadaNom = New System.Windows.Forms.Label()
        Me.lblActualNom = New System.Windows.Forms.Label()
        Me.txtComparada = New System.Windows.Forms.TextBox()
        Me.lblActual = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkComparatiu = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnFTP = New System.Windows.Forms.Button()
        Me.btnExplorar = New System.Windows.Forms.Button()
        Me.btnTriaCompteZ = New System.Windows.Forms.Button()
        Me.btnTriaCompteA = New System.Windows.Forms.Button()
        Me.grpComparatiu.SuspendLayout()
        Me.SuspendLayout()
        '
        'comboNivellsA
        '
        Me.comboNivellsA.FormattingEnabled = True
        Me.comboNivellsA.Location = New System.Drawing.Point(134, 77)
        Me.comboNivellsA.Name = "comboNivellsA"
        Me.comboNivellsA.Size = New System.Drawing.Size(36, 21)
        Me.comboNivellsA.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Tag = "3010.011"
        Me.Label3.Text = "Comptes des del nivell"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(134, 34)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiZ.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(37, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Tag = "22.002"
        Me.Label2.Text = "Codi superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(134, 12)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(37, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "22.001"
        Me.Label1.Text = "Codi inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboNivellsZ
        '
        Me.comboNivellsZ.FormattingEnabled = True
        Me.comboNivellsZ.Location = New System.Drawing.Point(134, 104)
        Me.comboNivellsZ.Name = "comboNivellsZ"
        Me.comboNivellsZ.Size = New System.Drawing.Size(36, 21)
        Me.comboNivellsZ.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Tag = "3010.001"
        Me.Label4.Text = "Comptes fins a nivell"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(175, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Tag = "37"
        Me.Label5.Text = "dígits"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(175, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Tag = "37"
        Me.Label6.Text = "dígits"
        '
        'ListPeriodes
        '
        Me.ListPeriodes.FormattingEnabled = True
        Me.ListPeriodes.Location = New System.Drawing.Point(293, 15)
        Me.ListPeriodes.Name = "ListPeriodes"
        Me.ListPeriodes.Size = New System.Drawing.Size(160, 212)
        Me.ListPeriodes.TabIndex = 18
        '
        'lblPeríode
        '
        Me.lblPeríode.AutoSize = True
        Me.lblPeríode.Location = New System.Drawing.Point(290, -1)
        Me.lblPeríode.Name = "lblPeríode"
        Me.lblPeríode.Size = New System.Drawing.Size(45, 13)
        Me.lblPeríode.TabIndex = 19
        Me.lblPeríode.Tag = "36.001"
        Me.lblPeríode.Text = "Període"
        '
        'chkInactius
        '
        Me.chkInactius.AutoSize = True
        Me.chkInactius.Location = New System.Drawing.Point(134, 141)
        Me.chkInactius.Name = "chkInactius"
        Me.chkInactius.Size = New System.Drawing.Size(15, 14)
        Me.chkInactius.TabIndex = 20
        Me.chkInactius.Tag = ""
        Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInactius.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 14)
        Me.Label7.TabIndex = 21
        Me.Label7.Tag = "3400.401"
        Me.Label7.Text = "Llistar comptes inactius"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblColorSigne
        '
        Me.lblColorSigne.Location = New System.Drawing.Point(11, 165)
        Me.lblColorSigne.Name = "lblColorSigne"
        Me.lblColorSigne.Size = New System.Drawing.Size(123, 14)
        Me.lblColorSigne.TabIndex = 22
        Me.lblColorSigne.Tag = "3400.411"
        Me.lblColorSigne.Text = "Acolorir segons signe"
        Me.lblColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkColorSigne
        '
        Me.chkColorSigne.AutoSize = True
        Me.chkColorSigne.Checked = True
        Me.chkColorSigne.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkColorSigne.Location = New System.Drawing.Point(134, 166)
        Me.chkColorSigne.Name = "chkColorSigne"
        Me.chkColorSigne.Size = New System.Drawing.Size(15, 14)
        Me.chkColorSigne.TabIndex = 23
        Me.chkColorSigne.Tag = ""
        Me.chkColorSigne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkColorSigne.UseVisualStyleBackColor = True
        '
        'lblColorNeg
        '
        Me.lblColorNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorNeg.ForeColor = System.Drawing.Color.Red
        Me.lblColorNeg.Location = New System.Drawing.Point(155, 164)
        Me.lblColorNeg.Name = "lblColorNeg"
        Me.lblColorNeg.Size = New System.Drawing.Size(37, 16)
        Me.lblColorNeg.TabIndex = 24
        Me.lblColorNeg.Text = "-1,23"
        Me.lblColorNeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(192, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 16)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "0,00"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(224, 164)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 16)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "1,23"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(11, 197)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 14)
        Me.Label10.TabIndex = 27
        Me.Label10.Tag = "25.005"
        Me.Label10.Text = "Saldo inferior"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(11, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 14)
        Me.Label11.TabIndex = 28
        Me.Label11.Tag = "25.006"
        Me.Label11.Text = "Saldo superior"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSaldoA
        '
        Me.txtSaldoA.Location = New System.Drawing.Point(134, 194)
        Me.txtSaldoA.Name = "txtSaldoA"
        Me.txtSaldoA.Size = New System.Drawing.Size(84, 20)
        Me.txtSaldoA.TabIndex = 29
        Me.txtSaldoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonedaA
        '
        Me.lblMonedaA.AutoSize = True
        Me.lblMonedaA.Location = New System.Drawing.Point(220, 198)
        Me.lblMonedaA.Name = "lblMonedaA"
        Me.lblMonedaA.Size = New System.Drawing.Size(13, 13)
        Me.lblMonedaA.TabIndex = 30
        Me.lblMonedaA.Text = "€"
        '
        'lblMonedaZ
        '
        Me.lblMonedaZ.AutoSize = True
        Me.lblMonedaZ.Location = New System.Drawing.Point(220, 219)
        Me.lblMonedaZ.Name = "lblMonedaZ"
        Me.lblMonedaZ.Size = New System.Drawing.Size(13, 13)
        Me.lblMonedaZ.TabIndex = 32
        Me.lblMonedaZ.Text = "€"
        '
        'txtSaldoZ
        '
        Me.txtSaldoZ.Location = New System.Drawing.Point(134, 215)
        Me.txtSaldoZ.Name = "txtSaldoZ"
        Me.txtSaldoZ.Size = New System.Drawing.Size(84, 20)
        Me.txtSaldoZ.TabIndex = 31
        Me.txtSaldoZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkVerificació
        '
        Me.chkVerificació.AutoSize = True
        Me.chkVerificació.Checked = True
        Me.chkVerificació.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerificació.Location = New System.Drawing.Point(200, 269)
        Me.chkVerificació.Name = "chkVerificació"
        Me.chkVerificació.Size = New System.Drawing.Size(15, 14)
        Me.chkVerificació.TabIndex = 36
        Me.chkVerificació.Tag = ""
        Me.chkVerificació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVerificació.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2, 268)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 14)
        Me.Label14.TabIndex = 35
        Me.Label14.Tag = "3200.001"
        Me.Label14.Text = "Verificar valors del pla de comptes"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(2, 244)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(195, 14)
        Me.Label15.TabIndex = 34
        Me.Label15.Tag = "3200.41"
        Me.Label15.Text = "Ocultar comptes amb saldo = 0"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkOcultarSaldoZero
        '
        Me.chkOcultarSaldoZero.AutoSize = True
        Me.chkOcultarSaldoZero.Location = New System.Drawing.Point(200, 244)
        Me.chkOcultarSaldoZero.Name = "chkOcultarSaldoZero"
        Me.chkOcultarSaldoZero.Size = New System.Drawing.Size(15, 14)
        Me.chkOcultarSaldoZero.TabIndex = 33
        Me.chkOcultarSaldoZero.Tag = ""
        Me.chkOcultarSaldoZero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOcultarSaldoZero.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(231, 268)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum1aPag
        '
        Me.txtNum1aPag.Location = New System.Drawing.Point(380, 241)
        Me.txtNum1aPag.Name = "txtNum1aPag"
        Me.txtNum1aPag.Size = New System.Drawing.Size(32, 20)
        Me.txtNum1aPag.TabIndex = 38
        Me.txtNum1aPag.Text = "1"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(227, 244)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(149, 13)
        Me.Label17.TabIndex = 37
        Me.Label17.Tag = "3200.031"
        Me.Label17.Text = "Primer número de pàgina"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(470, 260)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 101
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(347, 263)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(78, 20)
        Me.DateTimePicker1.TabIndex = 102
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PowderBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(2, 441)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(552, 19)
        Me.lblProcésEnCurs.TabIndex = 103
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpComparatiu
        '
        Me.grpComparatiu.Controls.Add(Me.btnFTP)
        Me.grpComparatiu.Controls.Add(Me.btnExplorar)
        Me.grpComparatiu.Controls.Add(Me.comboMesos)
        Me.grpComparatiu.Controls.Add(Me.Label12)
        Me.grpComparatiu.Controls.Add(Me.lblComparadaNom)
        Me.grpComparatiu.Controls.Add(Me.lblActualNom)
        Me.grpComparatiu.Controls.Add(Me.txtComparada)
        Me.grpComparatiu.Controls.Add(Me.lblActual)
        Me.grpComparatiu.Controls.Add(Me.Label13)
        Me.grpComparatiu.Controls.Add(Me.Label18)
        Me.grpComparatiu.Enabled = False
        Me.grpComparatiu.Location = New System.Drawing.Point(5, 315)
        Me.grpComparatiu.Name = "grpComparatiu"
        Me.grpComparatiu.Size = New System.Drawing.Size(549, 119)
        Me.grpComparatiu.TabIndex = 119
        Me.grpComparatiu.TabStop = False
        '
        'comboMesos
        '
        Me.comboMesos.FormattingEnabled = True
        Me.comboMesos.Location = New System.Drawing.Point(425, 90)
        Me.comboMesos.Name = "comboMesos"
        Me.comboMesos.Size = New System.Drawing.Size(118, 21)
        Me.comboMesos.TabIndex = 126
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(310, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 13)
        Me.Label12.TabIndex = 125
        Me.Label12.Tag = "36"
        Me.Label12.Text = "Periode"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'lblComparadaNom
        '
        Me.lblComparadaNom.AutoSize = True
        Me.lblComparadaNom.Location = New System.Drawing.Point(164, 51)
        Me.lblComparadaNom.Name = "lblComparadaNom"
        Me.lblComparadaNom.Size = New System.Drawing.Size(93, 13)
        Me.lblComparadaNom.TabIndex = 124
        Me.lblComparadaNom.Text = "lblComparadaNom"
        '
        'lblActualNom
        '
        Me.lblActualNom.AutoSize = True
        Me.lblActualNom.Location = New System.Drawing.Point(164, 16)
        Me.lblActualNom.Name = "lblActualNom"
        Me.lblActualNom.Size = New System.Drawing.Size(69, 13)
        Me.lblActualNom.TabIndex = 123
        Me.lblActualNom.Text = "lblActualNom"
        '
        'txtComparada
        '
        Me.txtComparada.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComparada.Location = New System.Drawing.Point(6, 69)
        Me.txtComparada.Name = "txtComparada"
        Me.txtComparada.Size = New System.Drawing.Size(537, 18)
        Me.txtComparada.TabIndex = 121
        '
        'lblActual
        '
        Me.lblActual.AutoSize = True
        Me.lblActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActual.Location = New System.Drawing.Point(11, 29)
        Me.lblActual.Name = "lblActual"
        Me.lblActual.Size = New System.Drawing.Size(63, 12)
        Me.lblActual.TabIndex = 120
        Me.lblActual.Text = "lblActualCami"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 13)
        Me.Label13.TabIndex = 119
        Me.Label13.Tag = "1034.001"
        Me.Label13.Text = "Comptabilitat a comparar:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(7, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(183, 13)
        Me.Label18.TabIndex = 118
        Me.Label18.Tag = "5601"
        Me.Label18.Text = "Comptabilitat actual:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkComparatiu
        '
        Me.chkComparatiu.AutoSize = True
        Me.chkComparatiu.Location = New System.Drawing.Point(298, 300)
        Me.chkComparatiu.Name = "chkComparatiu"
        Me.chkComparatiu.Size = New System.Drawing.Size(243, 17)
        Me.chkComparatiu.TabIndex = 118
        Me.chkComparatiu.Tag = "1034"
        Me.chkComparatiu.Text = "Balanç comparatiu amb una altra comptabilitat"
        Me.chkComparatiu.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnFTP
        '
        Me.btnFTP.Image = CType(resources.GetObject("btnFTP.Image"), System.Drawing.Image)
        Me.btnFTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFTP.Location = New System.Drawing.Point(95, 90)
        Me.btnFTP.Name = "btnFTP"
        Me.btnFTP.Size = New System.Drawing.Size(95, 28)
        Me.btnFTP.TabIndex = 128
        Me.btnFTP.Text = "Descar.FTP"
        Me.btnFTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFTP.UseVisualStyleBackColor = True
        Me.btnFTP.Visible = False
        '
        'btnExplorar
        '
        Me.btnExplorar.Image = CType(resources.GetObject("btnExplorar.Image"), System.Drawing.Image)
        Me.btnExplorar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExplorar.Location = New System.Drawing.Point(9, 90)
        Me.btnExplorar.Name = "btnExplorar"
        Me.btnExplorar.Size = New System.Drawing.Size(80, 28)
        Me.btnExplorar.TabIndex = 127
        Me.btnExplorar.Text = "Explorar"
        Me.btnExplorar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExplorar.UseVisualStyleBackColor = True
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(200, 32)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 105
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(200, 10)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 104
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'frmSumesiSaldosLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(557, 462)
        Me.Controls.Add(Me.grpComparatiu)
        Me.Controls.Add(Me.chkComparatiu)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtNum1aPag)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.chkVerificació)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.chkOcultarSaldoZero)
        Me.Controls.Add(Me.lblMonedaZ)
        Me.Controls.Add(Me.txtSaldoZ)
        Me.Controls.Add(Me.lblMonedaA)
        Me.Controls.Add(Me.txtSaldoA)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblColorNeg)
        Me.Controls.Add(Me.chkColorSigne)
        Me.Controls.Add(Me.lblColorSigne)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkInactius)
        Me.Controls.Add(Me.lblPeríode)
        Me.Controls.Add(Me.ListPeriodes)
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
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(26, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(573, 500)
        Me.Name = "frmSumesiSaldosLlistat"
        Me.Tag = "3200"
        Me.Text = "Balanç de Sumes i Saldos"
        Me.grpComparatiu.ResumeLayout(False)
        Me.grpComparatiu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comboNivellsA As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboNivellsZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ListPeriodes As System.Windows.Forms.ListBox
    Friend WithEvents lblPeríode As System.Windows.Forms.Label
    Friend WithEvents chkInactius As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblColorSigne As System.Windows.Forms.Label
    Friend WithEvents chkColorSigne As System.Windows.Forms.CheckBox
    Friend WithEvents lblColorNeg As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSaldoA As System.Windows.Forms.TextBox
    Friend WithEvents lblMonedaA As System.Windows.Forms.Label
    Friend WithEvents lblMonedaZ As System.Windows.Forms.Label
    Friend WithEvents txtSaldoZ As System.Windows.Forms.TextBox
    Friend WithEvents chkVerificació As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkOcultarSaldoZero As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNum1aPag As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents grpComparatiu As System.Windows.Forms.GroupBox
    Friend WithEvents btnFTP As System.Windows.Forms.Button
    Friend WithEvents btnExplorar As System.Windows.Forms.Button
    Friend WithEvents comboMesos As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblComparadaNom As System.Windows.Forms.Label
    Friend WithEvents lblActualNom As System.Windows.Forms.Label
    Friend WithEvents txtComparada As System.Windows.Forms.TextBox
    Friend WithEvents lblActual As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkComparatiu As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
