<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptabilitatCrearPlena
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptabilitatCrearPlena))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNomEmpresa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNomActual = New System.Windows.Forms.Label()
        Me.txtNovaCarpeta = New System.Windows.Forms.TextBox()
        Me.btnTriaCarpeta = New System.Windows.Forms.Button()
        Me.lblUbicacióActual = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblArxiuActual = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNouFitxer = New System.Windows.Forms.TextBox()
        Me.grpExercici = New System.Windows.Forms.GroupBox()
        Me.txtAnyFi = New System.Windows.Forms.TextBox()
        Me.txtAnyInicial = New System.Windows.Forms.TextBox()
        Me.txtMesFi = New System.Windows.Forms.TextBox()
        Me.comboMesos = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpOpcions = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkUnAssPerMes = New System.Windows.Forms.CheckBox()
        Me.chkCostos = New System.Windows.Forms.CheckBox()
        Me.grpNivells = New System.Windows.Forms.GroupBox()
        Me.optNivell5 = New System.Windows.Forms.RadioButton()
        Me.optNivell4 = New System.Windows.Forms.RadioButton()
        Me.optNivell3 = New System.Windows.Forms.RadioButton()
        Me.optNivell2 = New System.Windows.Forms.RadioButton()
        Me.optNivell1 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.opt3dig = New System.Windows.Forms.RadioButton()
        Me.optPladeComptes = New System.Windows.Forms.RadioButton()
        Me.optTot = New System.Windows.Forms.RadioButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripProcesEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.grpExercici.SuspendLayout
        Me.grpOpcions.SuspendLayout
        Me.grpNivells.SuspendLayout
        Me.StatusStrip1.SuspendLayout
        Me.SuspendLayout
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 147
        Me.Label7.Tag = "6401.001"
        Me.Label7.Text = "Actual :"
        '
        'txtNomEmpresa
        '
        Me.txtNomEmpresa.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNomEmpresa.Location = New System.Drawing.Point(53, 36)
        Me.txtNomEmpresa.MaxLength = 50
        Me.txtNomEmpresa.Name = "txtNomEmpresa"
        Me.txtNomEmpresa.Size = New System.Drawing.Size(354, 21)
        Me.txtNomEmpresa.TabIndex = 145
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 148
        Me.Label1.Tag = "6401.002"
        Me.Label1.Text = "Nova :"
        '
        'lblNomActual
        '
        Me.lblNomActual.AutoSize = true
        Me.lblNomActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblNomActual.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblNomActual.Location = New System.Drawing.Point(53, 16)
        Me.lblNomActual.Name = "lblNomActual"
        Me.lblNomActual.Size = New System.Drawing.Size(69, 13)
        Me.lblNomActual.TabIndex = 149
        Me.lblNomActual.Tag = ""
        Me.lblNomActual.Text = "lblNomActual"
        '
        'txtNovaCarpeta
        '
        Me.txtNovaCarpeta.Location = New System.Drawing.Point(57, 36)
        Me.txtNovaCarpeta.Name = "txtNovaCarpeta"
        Me.txtNovaCarpeta.ReadOnly = true
        Me.txtNovaCarpeta.Size = New System.Drawing.Size(475, 20)
        Me.txtNovaCarpeta.TabIndex = 150
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"),System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(538, 36)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 0
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = true
        '
        'lblUbicacióActual
        '
        Me.lblUbicacióActual.AutoSize = true
        Me.lblUbicacióActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblUbicacióActual.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblUbicacióActual.Location = New System.Drawing.Point(57, 16)
        Me.lblUbicacióActual.Name = "lblUbicacióActual"
        Me.lblUbicacióActual.Size = New System.Drawing.Size(89, 13)
        Me.lblUbicacióActual.TabIndex = 155
        Me.lblUbicacióActual.Tag = ""
        Me.lblUbicacióActual.Text = "lblUbicacióActual"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 154
        Me.Label5.Tag = "6401.002"
        Me.Label5.Text = "Nova :"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 153
        Me.Label6.Tag = "6401.001"
        Me.Label6.Text = "Actual :"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(419, 433)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = false
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(501, 433)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 6
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = false
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblUbicacióActual)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnTriaCarpeta)
        Me.GroupBox1.Controls.Add(Me.txtNovaCarpeta)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(573, 70)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Tag = "6104"
        Me.GroupBox1.Text = "CARPETA d'ubicació de les dades:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNomActual)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtNomEmpresa)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(573, 70)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Tag = "6101"
        Me.GroupBox2.Text = "Descripció de la Comptabilitat :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblArxiuActual)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtNouFitxer)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(573, 70)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Tag = "6106"
        Me.GroupBox3.Text = "Nom d'ARXIU de la nova comptabilitat:"
        '
        'lblArxiuActual
        '
        Me.lblArxiuActual.AutoSize = true
        Me.lblArxiuActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblArxiuActual.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblArxiuActual.Location = New System.Drawing.Point(53, 16)
        Me.lblArxiuActual.Name = "lblArxiuActual"
        Me.lblArxiuActual.Size = New System.Drawing.Size(70, 13)
        Me.lblArxiuActual.TabIndex = 149
        Me.lblArxiuActual.Tag = ""
        Me.lblArxiuActual.Text = "lblArxiuActual"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 148
        Me.Label3.Tag = "6401.002"
        Me.Label3.Text = "Nova :"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 147
        Me.Label8.Tag = "6401.001"
        Me.Label8.Text = "Actual :"
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Font = New System.Drawing.Font("Courier New", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtNouFitxer.Location = New System.Drawing.Point(53, 36)
        Me.txtNouFitxer.MaxLength = 50
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(354, 21)
        Me.txtNouFitxer.TabIndex = 145
        '
        'grpExercici
        '
        Me.grpExercici.Controls.Add(Me.txtAnyFi)
        Me.grpExercici.Controls.Add(Me.txtAnyInicial)
        Me.grpExercici.Controls.Add(Me.txtMesFi)
        Me.grpExercici.Controls.Add(Me.comboMesos)
        Me.grpExercici.Controls.Add(Me.Label9)
        Me.grpExercici.Controls.Add(Me.Label10)
        Me.grpExercici.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grpExercici.Location = New System.Drawing.Point(339, 241)
        Me.grpExercici.Name = "grpExercici"
        Me.grpExercici.Size = New System.Drawing.Size(238, 81)
        Me.grpExercici.TabIndex = 4
        Me.grpExercici.TabStop = false
        Me.grpExercici.Tag = "6108"
        Me.grpExercici.Text = "Periode de l'exercici comptable:"
        '
        'txtAnyFi
        '
        Me.txtAnyFi.Font = New System.Drawing.Font("Courier New", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAnyFi.Location = New System.Drawing.Point(185, 49)
        Me.txtAnyFi.MaxLength = 50
        Me.txtAnyFi.Name = "txtAnyFi"
        Me.txtAnyFi.ReadOnly = true
        Me.txtAnyFi.Size = New System.Drawing.Size(44, 20)
        Me.txtAnyFi.TabIndex = 3
        Me.txtAnyFi.Text = "2018"
        '
        'txtAnyInicial
        '
        Me.txtAnyInicial.Font = New System.Drawing.Font("Courier New", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAnyInicial.Location = New System.Drawing.Point(185, 25)
        Me.txtAnyInicial.MaxLength = 50
        Me.txtAnyInicial.Name = "txtAnyInicial"
        Me.txtAnyInicial.Size = New System.Drawing.Size(44, 20)
        Me.txtAnyInicial.TabIndex = 2
        Me.txtAnyInicial.Text = "2018"
        '
        'txtMesFi
        '
        Me.txtMesFi.Font = New System.Drawing.Font("Courier New", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMesFi.Location = New System.Drawing.Point(31, 49)
        Me.txtMesFi.MaxLength = 50
        Me.txtMesFi.Name = "txtMesFi"
        Me.txtMesFi.ReadOnly = true
        Me.txtMesFi.Size = New System.Drawing.Size(94, 20)
        Me.txtMesFi.TabIndex = 1
        Me.txtMesFi.Text = "desembre"
        '
        'comboMesos
        '
        Me.comboMesos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.comboMesos.FormattingEnabled = true
        Me.comboMesos.Location = New System.Drawing.Point(31, 25)
        Me.comboMesos.Name = "comboMesos"
        Me.comboMesos.Size = New System.Drawing.Size(107, 21)
        Me.comboMesos.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 17)
        Me.Label9.TabIndex = 143
        Me.Label9.Tag = ""
        Me.Label9.Text = "a"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 17)
        Me.Label10.TabIndex = 142
        Me.Label10.Tag = ""
        Me.Label10.Text = "de"
        '
        'grpOpcions
        '
        Me.grpOpcions.Controls.Add(Me.Panel2)
        Me.grpOpcions.Controls.Add(Me.chkUnAssPerMes)
        Me.grpOpcions.Controls.Add(Me.chkCostos)
        Me.grpOpcions.Controls.Add(Me.grpNivells)
        Me.grpOpcions.Controls.Add(Me.Panel1)
        Me.grpOpcions.Controls.Add(Me.opt3dig)
        Me.grpOpcions.Controls.Add(Me.optPladeComptes)
        Me.grpOpcions.Controls.Add(Me.optTot)
        Me.grpOpcions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grpOpcions.Location = New System.Drawing.Point(11, 241)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(322, 220)
        Me.grpOpcions.TabIndex = 3
        Me.grpOpcions.TabStop = false
        Me.grpOpcions.Tag = "6402"
        Me.grpOpcions.Text = "Opcions : "
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(0, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(322, 1)
        Me.Panel2.TabIndex = 4
        '
        'chkUnAssPerMes
        '
        Me.chkUnAssPerMes.AutoSize = true
        Me.chkUnAssPerMes.Checked = true
        Me.chkUnAssPerMes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnAssPerMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkUnAssPerMes.Location = New System.Drawing.Point(23, 128)
        Me.chkUnAssPerMes.Name = "chkUnAssPerMes"
        Me.chkUnAssPerMes.Size = New System.Drawing.Size(233, 17)
        Me.chkUnAssPerMes.TabIndex = 4
        Me.chkUnAssPerMes.Tag = "6402.012"
        Me.chkUnAssPerMes.Text = "Resumir assentaments a 1 per mes i compte"
        Me.chkUnAssPerMes.UseVisualStyleBackColor = true
        '
        'chkCostos
        '
        Me.chkCostos.AutoSize = true
        Me.chkCostos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkCostos.Location = New System.Drawing.Point(23, 74)
        Me.chkCostos.Name = "chkCostos"
        Me.chkCostos.Size = New System.Drawing.Size(169, 17)
        Me.chkCostos.TabIndex = 2
        Me.chkCostos.Tag = "6402.011"
        Me.chkCostos.Text = "Incloure-hi els Centres de Cost"
        Me.chkCostos.UseVisualStyleBackColor = true
        '
        'grpNivells
        '
        Me.grpNivells.Controls.Add(Me.optNivell5)
        Me.grpNivells.Controls.Add(Me.optNivell4)
        Me.grpNivells.Controls.Add(Me.optNivell3)
        Me.grpNivells.Controls.Add(Me.optNivell2)
        Me.grpNivells.Controls.Add(Me.optNivell1)
        Me.grpNivells.Location = New System.Drawing.Point(277, 93)
        Me.grpNivells.Name = "grpNivells"
        Me.grpNivells.Size = New System.Drawing.Size(42, 121)
        Me.grpNivells.TabIndex = 5
        Me.grpNivells.TabStop = false
        '
        'optNivell5
        '
        Me.optNivell5.AutoSize = true
        Me.optNivell5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optNivell5.Location = New System.Drawing.Point(5, 100)
        Me.optNivell5.Name = "optNivell5"
        Me.optNivell5.Size = New System.Drawing.Size(31, 17)
        Me.optNivell5.TabIndex = 5
        Me.optNivell5.Text = "0"
        Me.optNivell5.UseVisualStyleBackColor = true
        Me.optNivell5.Visible = false
        '
        'optNivell4
        '
        Me.optNivell4.AutoSize = true
        Me.optNivell4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optNivell4.Location = New System.Drawing.Point(5, 80)
        Me.optNivell4.Name = "optNivell4"
        Me.optNivell4.Size = New System.Drawing.Size(31, 17)
        Me.optNivell4.TabIndex = 4
        Me.optNivell4.Text = "0"
        Me.optNivell4.UseVisualStyleBackColor = true
        Me.optNivell4.Visible = false
        '
        'optNivell3
        '
        Me.optNivell3.AutoSize = true
        Me.optNivell3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optNivell3.Location = New System.Drawing.Point(5, 57)
        Me.optNivell3.Name = "optNivell3"
        Me.optNivell3.Size = New System.Drawing.Size(31, 17)
        Me.optNivell3.TabIndex = 3
        Me.optNivell3.Text = "0"
        Me.optNivell3.UseVisualStyleBackColor = true
        Me.optNivell3.Visible = false
        '
        'optNivell2
        '
        Me.optNivell2.AutoSize = true
        Me.optNivell2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optNivell2.Location = New System.Drawing.Point(5, 34)
        Me.optNivell2.Name = "optNivell2"
        Me.optNivell2.Size = New System.Drawing.Size(31, 17)
        Me.optNivell2.TabIndex = 2
        Me.optNivell2.Text = "0"
        Me.optNivell2.UseVisualStyleBackColor = true
        Me.optNivell2.Visible = false
        '
        'optNivell1
        '
        Me.optNivell1.AutoSize = true
        Me.optNivell1.Checked = true
        Me.optNivell1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optNivell1.Location = New System.Drawing.Point(6, 12)
        Me.optNivell1.Name = "optNivell1"
        Me.optNivell1.Size = New System.Drawing.Size(31, 17)
        Me.optNivell1.TabIndex = 1
        Me.optNivell1.TabStop = true
        Me.optNivell1.Text = "0"
        Me.optNivell1.UseVisualStyleBackColor = true
        Me.optNivell1.Visible = false
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(1, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 1)
        Me.Panel1.TabIndex = 3
        '
        'opt3dig
        '
        Me.opt3dig.AutoSize = true
        Me.opt3dig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.opt3dig.Location = New System.Drawing.Point(13, 105)
        Me.opt3dig.Name = "opt3dig"
        Me.opt3dig.Size = New System.Drawing.Size(250, 17)
        Me.opt3dig.TabIndex = 3
        Me.opt3dig.Tag = "6402.003"
        Me.opt3dig.Text = "Comptab. resum amb comptes de menys dígits :"
        Me.opt3dig.UseVisualStyleBackColor = true
        '
        'optPladeComptes
        '
        Me.optPladeComptes.AutoSize = true
        Me.optPladeComptes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optPladeComptes.Location = New System.Drawing.Point(13, 52)
        Me.optPladeComptes.Name = "optPladeComptes"
        Me.optPladeComptes.Size = New System.Drawing.Size(188, 17)
        Me.optPladeComptes.TabIndex = 1
        Me.optPladeComptes.Tag = "6402.001"
        Me.optPladeComptes.Text = "Copiar-hi només el Pla de Comptes"
        Me.optPladeComptes.UseVisualStyleBackColor = true
        '
        'optTot
        '
        Me.optTot.AutoSize = true
        Me.optTot.Checked = true
        Me.optTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optTot.Location = New System.Drawing.Point(13, 21)
        Me.optTot.Name = "optTot"
        Me.optTot.Size = New System.Drawing.Size(160, 17)
        Me.optTot.TabIndex = 0
        Me.optTot.TabStop = true
        Me.optTot.Tag = "6402.002"
        Me.optTot.Text = "Copiar-hi TOTA la informació"
        Me.optTot.UseVisualStyleBackColor = true
        '
        'ToolStripProcesEnCurs
        '
        Me.ToolStripProcesEnCurs.Name = "ToolStripProcesEnCurs"
        Me.ToolStripProcesEnCurs.Size = New System.Drawing.Size(0, 17)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProcesEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 469)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(584, 22)
        Me.StatusStrip1.TabIndex = 165
        '
        'frmComptabilitatCrearPlena
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 491)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpExercici)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpOpcions)
        Me.MaximizeBox = false
        Me.MaximumSize = New System.Drawing.Size(600, 530)
        Me.MinimizeBox = false
        Me.MinimumSize = New System.Drawing.Size(600, 530)
        Me.Name = "frmComptabilitatCrearPlena"
        Me.Tag = "1064"
        Me.Text = "Creació d'una nova comptabilitat a partir de l'actual."
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.grpExercici.ResumeLayout(false)
        Me.grpExercici.PerformLayout
        Me.grpOpcions.ResumeLayout(false)
        Me.grpOpcions.PerformLayout
        Me.grpNivells.ResumeLayout(false)
        Me.grpNivells.PerformLayout
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNomEmpresa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblNomActual As Label
    Friend WithEvents btnTriaCarpeta As Button
    Friend WithEvents txtNovaCarpeta As TextBox
    Friend WithEvents lblUbicacióActual As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents lblArxiuActual As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtNouFitxer As TextBox
    Friend WithEvents grpExercici As GroupBox
    Friend WithEvents txtAnyFi As TextBox
    Friend WithEvents txtAnyInicial As TextBox
    Friend WithEvents txtMesFi As TextBox
    Friend WithEvents comboMesos As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents grpOpcions As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents opt3dig As RadioButton
    Friend WithEvents optPladeComptes As RadioButton
    Friend WithEvents optTot As RadioButton
    Friend WithEvents grpNivells As GroupBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents chkUnAssPerMes As CheckBox
    Friend WithEvents chkCostos As CheckBox
    Friend WithEvents optNivell2 As RadioButton
    Friend WithEvents optNivell1 As RadioButton
    Friend WithEvents optNivell5 As RadioButton
    Friend WithEvents optNivell4 As RadioButton
    Friend WithEvents optNivell3 As RadioButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ToolStripProcesEnCurs As ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As StatusStrip
End Class
