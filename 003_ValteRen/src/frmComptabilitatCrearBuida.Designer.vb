<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptabilitatCrearBuida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptabilitatCrearBuida))
        Me.chkIva = New System.Windows.Forms.CheckBox
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.chkRecents = New System.Windows.Forms.CheckBox
        Me.chkMultiDiari = New System.Windows.Forms.CheckBox
        Me.chkDivi = New System.Windows.Forms.CheckBox
        Me.chkCostos = New System.Windows.Forms.CheckBox
        Me.chkVenPro = New System.Windows.Forms.CheckBox
        Me.chkVenCli = New System.Windows.Forms.CheckBox
        Me.chkDona182 = New System.Windows.Forms.CheckBox
        Me.chkIRPF = New System.Windows.Forms.CheckBox
        Me.chkSII = New System.Windows.Forms.CheckBox
        Me.ComboIdioma = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboPGC = New System.Windows.Forms.ComboBox
        Me.txtNomEmpresa = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.btnTriaCarpeta = New System.Windows.Forms.Button
        Me.txtNovaCarpeta = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNouFitxer = New System.Windows.Forms.TextBox
        Me.grp0 = New System.Windows.Forms.GroupBox
        Me.txtAnyFi = New System.Windows.Forms.TextBox
        Me.txtAnyInicial = New System.Windows.Forms.TextBox
        Me.txtMesFi = New System.Windows.Forms.TextBox
        Me.comboMesos = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.grpComptes = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtNivells5 = New System.Windows.Forms.TextBox
        Me.txtNivells4 = New System.Windows.Forms.TextBox
        Me.txtNivells3 = New System.Windows.Forms.TextBox
        Me.txtNivells2 = New System.Windows.Forms.TextBox
        Me.txtNivells1 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtQuantsNivells = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.grpCentres = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtNivellsCostos4 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos3 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos2 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos1 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtQuantsNivellsCostos = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.grp1.SuspendLayout()
        Me.grp0.SuspendLayout()
        Me.grpComptes.SuspendLayout()
        Me.grpCentres.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIva
        '
        Me.chkIva.AutoSize = True
        Me.chkIva.Checked = True
        Me.chkIva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIva.Location = New System.Drawing.Point(3, 20)
        Me.chkIva.Name = "chkIva"
        Me.chkIva.Size = New System.Drawing.Size(91, 17)
        Me.chkIva.TabIndex = 0
        Me.chkIva.Tag = "6110.01"
        Me.chkIva.Text = "Registre d'Iva"
        Me.chkIva.UseVisualStyleBackColor = True
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.chkRecents)
        Me.grp1.Controls.Add(Me.chkMultiDiari)
        Me.grp1.Controls.Add(Me.chkDivi)
        Me.grp1.Controls.Add(Me.chkCostos)
        Me.grp1.Controls.Add(Me.chkVenPro)
        Me.grp1.Controls.Add(Me.chkVenCli)
        Me.grp1.Controls.Add(Me.chkDona182)
        Me.grp1.Controls.Add(Me.chkIRPF)
        Me.grp1.Controls.Add(Me.chkSII)
        Me.grp1.Controls.Add(Me.chkIva)
        Me.grp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp1.Location = New System.Drawing.Point(9, 249)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(274, 218)
        Me.grp1.TabIndex = 6
        Me.grp1.TabStop = False
        Me.grp1.Tag = "6110"
        Me.grp1.Text = "Opcions"
        '
        'chkRecents
        '
        Me.chkRecents.AutoSize = True
        Me.chkRecents.Checked = True
        Me.chkRecents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRecents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRecents.Location = New System.Drawing.Point(3, 192)
        Me.chkRecents.Name = "chkRecents"
        Me.chkRecents.Size = New System.Drawing.Size(153, 17)
        Me.chkRecents.TabIndex = 9
        Me.chkRecents.Tag = "6110.07"
        Me.chkRecents.Text = "Anotar a la llista de recents"
        Me.chkRecents.UseVisualStyleBackColor = True
        '
        'chkMultiDiari
        '
        Me.chkMultiDiari.AutoSize = True
        Me.chkMultiDiari.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiDiari.Location = New System.Drawing.Point(3, 176)
        Me.chkMultiDiari.Name = "chkMultiDiari"
        Me.chkMultiDiari.Size = New System.Drawing.Size(96, 17)
        Me.chkMultiDiari.TabIndex = 8
        Me.chkMultiDiari.Tag = "6110.08"
        Me.chkMultiDiari.Text = "Múltiples Diaris"
        Me.chkMultiDiari.UseVisualStyleBackColor = True
        '
        'chkDivi
        '
        Me.chkDivi.AutoSize = True
        Me.chkDivi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDivi.Location = New System.Drawing.Point(3, 132)
        Me.chkDivi.Name = "chkDivi"
        Me.chkDivi.Size = New System.Drawing.Size(118, 17)
        Me.chkDivi.TabIndex = 7
        Me.chkDivi.Tag = "6110.06"
        Me.chkDivi.Text = "Moneda estrangera"
        Me.chkDivi.UseVisualStyleBackColor = True
        '
        'chkCostos
        '
        Me.chkCostos.AutoSize = True
        Me.chkCostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCostos.Location = New System.Drawing.Point(3, 116)
        Me.chkCostos.Name = "chkCostos"
        Me.chkCostos.Size = New System.Drawing.Size(100, 17)
        Me.chkCostos.TabIndex = 6
        Me.chkCostos.Tag = "6110.05"
        Me.chkCostos.Text = "Centres de cost"
        Me.chkCostos.UseVisualStyleBackColor = True
        '
        'chkVenPro
        '
        Me.chkVenPro.AutoSize = True
        Me.chkVenPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVenPro.Location = New System.Drawing.Point(3, 100)
        Me.chkVenPro.Name = "chkVenPro"
        Me.chkVenPro.Size = New System.Drawing.Size(101, 17)
        Me.chkVenPro.TabIndex = 5
        Me.chkVenPro.Tag = "6110.04"
        Me.chkVenPro.Text = "Efectes a pagar"
        Me.chkVenPro.UseVisualStyleBackColor = True
        '
        'chkVenCli
        '
        Me.chkVenCli.AutoSize = True
        Me.chkVenCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVenCli.Location = New System.Drawing.Point(3, 84)
        Me.chkVenCli.Name = "chkVenCli"
        Me.chkVenCli.Size = New System.Drawing.Size(104, 17)
        Me.chkVenCli.TabIndex = 4
        Me.chkVenCli.Tag = "6110.03"
        Me.chkVenCli.Text = "Efectes a cobrar"
        Me.chkVenCli.UseVisualStyleBackColor = True
        '
        'chkDona182
        '
        Me.chkDona182.AutoSize = True
        Me.chkDona182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDona182.Location = New System.Drawing.Point(3, 68)
        Me.chkDona182.Name = "chkDona182"
        Me.chkDona182.Size = New System.Drawing.Size(192, 17)
        Me.chkDona182.TabIndex = 3
        Me.chkDona182.Tag = "6110.13"
        Me.chkDona182.Text = "Registre de Donacions (model 182)"
        Me.chkDona182.UseVisualStyleBackColor = True
        '
        'chkIRPF
        '
        Me.chkIRPF.AutoSize = True
        Me.chkIRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIRPF.Location = New System.Drawing.Point(3, 52)
        Me.chkIRPF.Name = "chkIRPF"
        Me.chkIRPF.Size = New System.Drawing.Size(159, 17)
        Me.chkIRPF.TabIndex = 2
        Me.chkIRPF.Tag = "6110.02"
        Me.chkIRPF.Text = "Registre de retencions IRPF"
        Me.chkIRPF.UseVisualStyleBackColor = True
        '
        'chkSII
        '
        Me.chkSII.AutoSize = True
        Me.chkSII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSII.Location = New System.Drawing.Point(14, 36)
        Me.chkSII.Name = "chkSII"
        Me.chkSII.Size = New System.Drawing.Size(224, 17)
        Me.chkSII.TabIndex = 1
        Me.chkSII.Tag = "6110.140"
        Me.chkSII.Text = "Mostrar camps i operativa SII del reg.d'Iva"
        Me.chkSII.UseVisualStyleBackColor = True
        '
        'ComboIdioma
        '
        Me.ComboIdioma.FormattingEnabled = True
        Me.ComboIdioma.Items.AddRange(New Object() {"CA -Català", "ES -Español", "EN -English", "FR -Français", "AN -Català(Andorra)"})
        Me.ComboIdioma.Location = New System.Drawing.Point(62, 477)
        Me.ComboIdioma.Name = "ComboIdioma"
        Me.ComboIdioma.Size = New System.Drawing.Size(128, 21)
        Me.ComboIdioma.TabIndex = 9
        Me.ComboIdioma.Text = "Català"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(1, 470)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 32)
        Me.Label8.TabIndex = 9
        Me.Label8.Tag = "6111"
        Me.Label8.Text = "Idioma"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboPGC
        '
        Me.ComboPGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPGC.FormattingEnabled = True
        Me.ComboPGC.Location = New System.Drawing.Point(313, 137)
        Me.ComboPGC.Name = "ComboPGC"
        Me.ComboPGC.Size = New System.Drawing.Size(128, 21)
        Me.ComboPGC.TabIndex = 4
        '
        'txtNomEmpresa
        '
        Me.txtNomEmpresa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomEmpresa.Location = New System.Drawing.Point(9, 24)
        Me.txtNomEmpresa.MaxLength = 50
        Me.txtNomEmpresa.Name = "txtNomEmpresa"
        Me.txtNomEmpresa.Size = New System.Drawing.Size(442, 21)
        Me.txtNomEmpresa.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(412, 474)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 10
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(494, 474)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 11
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"), System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(539, 65)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 2
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = True
        '
        'txtNovaCarpeta
        '
        Me.txtNovaCarpeta.Location = New System.Drawing.Point(9, 65)
        Me.txtNovaCarpeta.Name = "txtNovaCarpeta"
        Me.txtNovaCarpeta.ReadOnly = True
        Me.txtNovaCarpeta.Size = New System.Drawing.Size(524, 20)
        Me.txtNovaCarpeta.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 17)
        Me.Label2.TabIndex = 135
        Me.Label2.Tag = "6104"
        Me.Label2.Text = "CARPETA d'ubicació de les dades:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(284, 17)
        Me.Label1.TabIndex = 138
        Me.Label1.Tag = "3040.102"
        Me.Label1.Text = "Pla General de Comptabilitat de referència :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(202, 17)
        Me.Label3.TabIndex = 139
        Me.Label3.Tag = "6101"
        Me.Label3.Text = "Descripció de la Comptabilitat :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 17)
        Me.Label4.TabIndex = 141
        Me.Label4.Tag = "6106"
        Me.Label4.Text = "Nom d'ARXIU de la nova comptabilitat:"
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNouFitxer.Location = New System.Drawing.Point(9, 106)
        Me.txtNouFitxer.MaxLength = 50
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(370, 21)
        Me.txtNouFitxer.TabIndex = 3
        '
        'grp0
        '
        Me.grp0.Controls.Add(Me.txtAnyFi)
        Me.grp0.Controls.Add(Me.txtAnyInicial)
        Me.grp0.Controls.Add(Me.txtMesFi)
        Me.grp0.Controls.Add(Me.comboMesos)
        Me.grp0.Controls.Add(Me.Label6)
        Me.grp0.Controls.Add(Me.Label5)
        Me.grp0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp0.Location = New System.Drawing.Point(9, 165)
        Me.grp0.Name = "grp0"
        Me.grp0.Size = New System.Drawing.Size(274, 81)
        Me.grp0.TabIndex = 5
        Me.grp0.TabStop = False
        Me.grp0.Tag = "6108"
        Me.grp0.Text = "Periode de l'exercici comptable:"
        '
        'txtAnyFi
        '
        Me.txtAnyFi.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnyFi.Location = New System.Drawing.Point(185, 49)
        Me.txtAnyFi.MaxLength = 50
        Me.txtAnyFi.Name = "txtAnyFi"
        Me.txtAnyFi.ReadOnly = True
        Me.txtAnyFi.Size = New System.Drawing.Size(44, 20)
        Me.txtAnyFi.TabIndex = 3
        Me.txtAnyFi.Text = "2018"
        '
        'txtAnyInicial
        '
        Me.txtAnyInicial.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnyInicial.Location = New System.Drawing.Point(185, 25)
        Me.txtAnyInicial.MaxLength = 50
        Me.txtAnyInicial.Name = "txtAnyInicial"
        Me.txtAnyInicial.Size = New System.Drawing.Size(44, 20)
        Me.txtAnyInicial.TabIndex = 2
        Me.txtAnyInicial.Text = "2018"
        '
        'txtMesFi
        '
        Me.txtMesFi.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMesFi.Location = New System.Drawing.Point(31, 49)
        Me.txtMesFi.MaxLength = 50
        Me.txtMesFi.Name = "txtMesFi"
        Me.txtMesFi.ReadOnly = True
        Me.txtMesFi.Size = New System.Drawing.Size(94, 20)
        Me.txtMesFi.TabIndex = 1
        Me.txtMesFi.Text = "desembre"
        '
        'comboMesos
        '
        Me.comboMesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboMesos.FormattingEnabled = True
        Me.comboMesos.Location = New System.Drawing.Point(31, 25)
        Me.comboMesos.Name = "comboMesos"
        Me.comboMesos.Size = New System.Drawing.Size(107, 21)
        Me.comboMesos.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 17)
        Me.Label6.TabIndex = 143
        Me.Label6.Tag = ""
        Me.Label6.Text = "a"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 17)
        Me.Label5.TabIndex = 142
        Me.Label5.Tag = ""
        Me.Label5.Text = "de"
        '
        'grpComptes
        '
        Me.grpComptes.Controls.Add(Me.Label27)
        Me.grpComptes.Controls.Add(Me.Label26)
        Me.grpComptes.Controls.Add(Me.Label25)
        Me.grpComptes.Controls.Add(Me.Label24)
        Me.grpComptes.Controls.Add(Me.Label23)
        Me.grpComptes.Controls.Add(Me.Label22)
        Me.grpComptes.Controls.Add(Me.Label21)
        Me.grpComptes.Controls.Add(Me.Label20)
        Me.grpComptes.Controls.Add(Me.Label19)
        Me.grpComptes.Controls.Add(Me.Label18)
        Me.grpComptes.Controls.Add(Me.Label17)
        Me.grpComptes.Controls.Add(Me.txtNivells5)
        Me.grpComptes.Controls.Add(Me.txtNivells4)
        Me.grpComptes.Controls.Add(Me.txtNivells3)
        Me.grpComptes.Controls.Add(Me.txtNivells2)
        Me.grpComptes.Controls.Add(Me.txtNivells1)
        Me.grpComptes.Controls.Add(Me.Label16)
        Me.grpComptes.Controls.Add(Me.Label15)
        Me.grpComptes.Controls.Add(Me.txtQuantsNivells)
        Me.grpComptes.Controls.Add(Me.Label14)
        Me.grpComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpComptes.Location = New System.Drawing.Point(289, 166)
        Me.grpComptes.Name = "grpComptes"
        Me.grpComptes.Size = New System.Drawing.Size(281, 168)
        Me.grpComptes.TabIndex = 7
        Me.grpComptes.TabStop = False
        Me.grpComptes.Tag = "6109"
        Me.grpComptes.Text = "Estructura del Pla de Comptes"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(58, 148)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(201, 13)
        Me.Label27.TabIndex = 168
        Me.Label27.Tag = ""
        Me.Label27.Text = "430000001 = Pere Fontanet i Rovira"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(52, 133)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(104, 13)
        Me.Label26.TabIndex = 167
        Me.Label26.Tag = ""
        Me.Label26.Text = "4300 = Clients Euros"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(46, 118)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 13)
        Me.Label25.TabIndex = 166
        Me.Label25.Tag = ""
        Me.Label25.Text = "430 = Clients"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(41, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 13)
        Me.Label24.TabIndex = 165
        Me.Label24.Tag = ""
        Me.Label24.Text = "43 = Clients"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 103)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 164
        Me.Label23.Tag = "6102"
        Me.Label23.Text = "p.ex.:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(96, 87)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 13)
        Me.Label22.TabIndex = 163
        Me.Label22.Tag = ""
        Me.Label22.Text = "( max. 9 )"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(251, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 162
        Me.Label21.Tag = ""
        Me.Label21.Text = "5"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(230, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 161
        Me.Label20.Tag = ""
        Me.Label20.Text = "4"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(209, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 160
        Me.Label19.Tag = ""
        Me.Label19.Text = "3"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(188, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 159
        Me.Label18.Tag = ""
        Me.Label18.Text = "2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(167, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 158
        Me.Label17.Tag = ""
        Me.Label17.Text = "1"
        '
        'txtNivells5
        '
        Me.txtNivells5.Enabled = False
        Me.txtNivells5.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivells5.Location = New System.Drawing.Point(249, 67)
        Me.txtNivells5.MaxLength = 1
        Me.txtNivells5.Name = "txtNivells5"
        Me.txtNivells5.ReadOnly = True
        Me.txtNivells5.Size = New System.Drawing.Size(15, 23)
        Me.txtNivells5.TabIndex = 5
        '
        'txtNivells4
        '
        Me.txtNivells4.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivells4.Location = New System.Drawing.Point(228, 67)
        Me.txtNivells4.MaxLength = 1
        Me.txtNivells4.Name = "txtNivells4"
        Me.txtNivells4.Size = New System.Drawing.Size(15, 23)
        Me.txtNivells4.TabIndex = 4
        Me.txtNivells4.Text = "9"
        '
        'txtNivells3
        '
        Me.txtNivells3.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivells3.Location = New System.Drawing.Point(207, 67)
        Me.txtNivells3.MaxLength = 1
        Me.txtNivells3.Name = "txtNivells3"
        Me.txtNivells3.Size = New System.Drawing.Size(15, 23)
        Me.txtNivells3.TabIndex = 3
        Me.txtNivells3.Text = "4"
        '
        'txtNivells2
        '
        Me.txtNivells2.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivells2.Location = New System.Drawing.Point(186, 67)
        Me.txtNivells2.MaxLength = 1
        Me.txtNivells2.Name = "txtNivells2"
        Me.txtNivells2.Size = New System.Drawing.Size(15, 23)
        Me.txtNivells2.TabIndex = 2
        Me.txtNivells2.Text = "3"
        '
        'txtNivells1
        '
        Me.txtNivells1.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivells1.Location = New System.Drawing.Point(165, 67)
        Me.txtNivells1.MaxLength = 1
        Me.txtNivells1.Name = "txtNivells1"
        Me.txtNivells1.Size = New System.Drawing.Size(15, 23)
        Me.txtNivells1.TabIndex = 1
        Me.txtNivells1.Text = "2"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 17)
        Me.Label16.TabIndex = 152
        Me.Label16.Tag = "6109.03"
        Me.Label16.Text = "Dígits a cada nivell:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(200, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 151
        Me.Label15.Tag = "6109.02"
        Me.Label15.Text = "(de 2 a 5 )"
        '
        'txtQuantsNivells
        '
        Me.txtQuantsNivells.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantsNivells.Location = New System.Drawing.Point(179, 23)
        Me.txtQuantsNivells.MaxLength = 1
        Me.txtQuantsNivells.Name = "txtQuantsNivells"
        Me.txtQuantsNivells.Size = New System.Drawing.Size(15, 23)
        Me.txtQuantsNivells.TabIndex = 0
        Me.txtQuantsNivells.Text = "4"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 17)
        Me.Label14.TabIndex = 149
        Me.Label14.Tag = "6109.01"
        Me.Label14.Text = "Quants nivells diferents:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(317, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 144
        Me.Label7.Tag = "6102"
        Me.Label7.Text = "p.ex.:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(347, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Tag = "6103"
        Me.Label9.Text = "Construccions Vallbona, S.A. - 2008"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(347, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(158, 13)
        Me.Label10.TabIndex = 147
        Me.Label10.Tag = "6105"
        Me.Label10.Text = "F:\Administració\Comptabilitats\"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(317, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 146
        Me.Label11.Tag = "6102"
        Me.Label11.Text = "p.ex.:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(347, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 13)
        Me.Label12.TabIndex = 149
        Me.Label12.Tag = ""
        Me.Label12.Text = "Vallbona2008.mdb"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(317, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 148
        Me.Label13.Tag = "6102"
        Me.Label13.Text = "p.ex.:"
        '
        'grpCentres
        '
        Me.grpCentres.Controls.Add(Me.Label33)
        Me.grpCentres.Controls.Add(Me.Label35)
        Me.grpCentres.Controls.Add(Me.Label36)
        Me.grpCentres.Controls.Add(Me.Label37)
        Me.grpCentres.Controls.Add(Me.Label38)
        Me.grpCentres.Controls.Add(Me.txtNivellsCostos4)
        Me.grpCentres.Controls.Add(Me.txtNivellsCostos3)
        Me.grpCentres.Controls.Add(Me.txtNivellsCostos2)
        Me.grpCentres.Controls.Add(Me.txtNivellsCostos1)
        Me.grpCentres.Controls.Add(Me.Label39)
        Me.grpCentres.Controls.Add(Me.Label40)
        Me.grpCentres.Controls.Add(Me.txtQuantsNivellsCostos)
        Me.grpCentres.Controls.Add(Me.Label41)
        Me.grpCentres.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCentres.Location = New System.Drawing.Point(289, 349)
        Me.grpCentres.Name = "grpCentres"
        Me.grpCentres.Size = New System.Drawing.Size(281, 118)
        Me.grpCentres.TabIndex = 8
        Me.grpCentres.TabStop = False
        Me.grpCentres.Tag = "6112"
        Me.grpCentres.Text = "Estructuració dels Centres de Cost :"
        Me.grpCentres.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(96, 86)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 13)
        Me.Label33.TabIndex = 163
        Me.Label33.Tag = ""
        Me.Label33.Text = "( max. 9 )"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(230, 51)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 13)
        Me.Label35.TabIndex = 161
        Me.Label35.Tag = ""
        Me.Label35.Text = "4"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(209, 51)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 13)
        Me.Label36.TabIndex = 160
        Me.Label36.Tag = ""
        Me.Label36.Text = "3"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(188, 51)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 159
        Me.Label37.Tag = ""
        Me.Label37.Text = "2"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(167, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 158
        Me.Label38.Tag = ""
        Me.Label38.Text = "1"
        '
        'txtNivellsCostos4
        '
        Me.txtNivellsCostos4.Enabled = False
        Me.txtNivellsCostos4.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivellsCostos4.Location = New System.Drawing.Point(228, 67)
        Me.txtNivellsCostos4.MaxLength = 1
        Me.txtNivellsCostos4.Name = "txtNivellsCostos4"
        Me.txtNivellsCostos4.ReadOnly = True
        Me.txtNivellsCostos4.Size = New System.Drawing.Size(15, 23)
        Me.txtNivellsCostos4.TabIndex = 4
        '
        'txtNivellsCostos3
        '
        Me.txtNivellsCostos3.Enabled = False
        Me.txtNivellsCostos3.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivellsCostos3.Location = New System.Drawing.Point(207, 67)
        Me.txtNivellsCostos3.MaxLength = 1
        Me.txtNivellsCostos3.Name = "txtNivellsCostos3"
        Me.txtNivellsCostos3.ReadOnly = True
        Me.txtNivellsCostos3.Size = New System.Drawing.Size(15, 23)
        Me.txtNivellsCostos3.TabIndex = 3
        '
        'txtNivellsCostos2
        '
        Me.txtNivellsCostos2.Enabled = False
        Me.txtNivellsCostos2.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivellsCostos2.Location = New System.Drawing.Point(186, 67)
        Me.txtNivellsCostos2.MaxLength = 1
        Me.txtNivellsCostos2.Name = "txtNivellsCostos2"
        Me.txtNivellsCostos2.ReadOnly = True
        Me.txtNivellsCostos2.Size = New System.Drawing.Size(15, 23)
        Me.txtNivellsCostos2.TabIndex = 2
        '
        'txtNivellsCostos1
        '
        Me.txtNivellsCostos1.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivellsCostos1.Location = New System.Drawing.Point(165, 67)
        Me.txtNivellsCostos1.MaxLength = 1
        Me.txtNivellsCostos1.Name = "txtNivellsCostos1"
        Me.txtNivellsCostos1.Size = New System.Drawing.Size(15, 23)
        Me.txtNivellsCostos1.TabIndex = 1
        Me.txtNivellsCostos1.Text = "4"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(15, 69)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(130, 17)
        Me.Label39.TabIndex = 152
        Me.Label39.Tag = "6109.03"
        Me.Label39.Text = "Dígits a cada nivell:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(200, 27)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(55, 13)
        Me.Label40.TabIndex = 151
        Me.Label40.Tag = "6112.02"
        Me.Label40.Text = "(de 1 a 4 )"
        '
        'txtQuantsNivellsCostos
        '
        Me.txtQuantsNivellsCostos.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantsNivellsCostos.Location = New System.Drawing.Point(179, 23)
        Me.txtQuantsNivellsCostos.MaxLength = 1
        Me.txtQuantsNivellsCostos.Name = "txtQuantsNivellsCostos"
        Me.txtQuantsNivellsCostos.Size = New System.Drawing.Size(15, 23)
        Me.txtQuantsNivellsCostos.TabIndex = 0
        Me.txtQuantsNivellsCostos.Text = "1"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(15, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(160, 17)
        Me.Label41.TabIndex = 149
        Me.Label41.Tag = "6109.01"
        Me.Label41.Text = "Quants nivells diferents:"
        '
        'frmComptabilitatCrearBuida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 511)
        Me.Controls.Add(Me.grpCentres)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grpComptes)
        Me.Controls.Add(Me.grp0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNouFitxer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnTriaCarpeta)
        Me.Controls.Add(Me.txtNovaCarpeta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtNomEmpresa)
        Me.Controls.Add(Me.ComboPGC)
        Me.Controls.Add(Me.ComboIdioma)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.grp1)
        Me.MaximumSize = New System.Drawing.Size(600, 550)
        Me.MinimumSize = New System.Drawing.Size(600, 550)
        Me.Name = "frmComptabilitatCrearBuida"
        Me.Tag = "6100"
        Me.Text = "Creació d'una nova comptabilitat buida."
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.grp0.ResumeLayout(False)
        Me.grp0.PerformLayout()
        Me.grpComptes.ResumeLayout(False)
        Me.grpComptes.PerformLayout()
        Me.grpCentres.ResumeLayout(False)
        Me.grpCentres.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkIva As System.Windows.Forms.CheckBox
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkMultiDiari As System.Windows.Forms.CheckBox
    Friend WithEvents chkDivi As System.Windows.Forms.CheckBox
    Friend WithEvents chkCostos As System.Windows.Forms.CheckBox
    Friend WithEvents chkVenPro As System.Windows.Forms.CheckBox
    Friend WithEvents chkVenCli As System.Windows.Forms.CheckBox
    Friend WithEvents chkDona182 As System.Windows.Forms.CheckBox
    Friend WithEvents chkIRPF As System.Windows.Forms.CheckBox
    Friend WithEvents chkSII As System.Windows.Forms.CheckBox
    Friend WithEvents ComboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents txtNomEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnTriaCarpeta As System.Windows.Forms.Button
    Friend WithEvents txtNovaCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNouFitxer As System.Windows.Forms.TextBox
    Friend WithEvents chkRecents As System.Windows.Forms.CheckBox
    Friend WithEvents grp0 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnyFi As System.Windows.Forms.TextBox
    Friend WithEvents txtAnyInicial As System.Windows.Forms.TextBox
    Friend WithEvents txtMesFi As System.Windows.Forms.TextBox
    Friend WithEvents comboMesos As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpComptes As System.Windows.Forms.GroupBox
    Friend WithEvents txtQuantsNivells As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNivells5 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivells4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivells3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivells2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivells1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grpCentres As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtNivellsCostos4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos1 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtQuantsNivellsCostos As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
