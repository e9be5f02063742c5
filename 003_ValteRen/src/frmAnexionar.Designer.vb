Partial Class frmAnexionar
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnexionar))
        Me.grpActual = New System.Windows.Forms.GroupBox()
        Me.lblActual = New System.Windows.Forms.Label()
        Me.grpAnexa = New System.Windows.Forms.GroupBox()
        Me.btnTriaCarpeta = New System.Windows.Forms.Button()
        Me.txtAnexa = New System.Windows.Forms.TextBox()
        Me.grpTotalParcial = New System.Windows.Forms.GroupBox()
        Me.grpAuxiliars = New System.Windows.Forms.GroupBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.chkPag = New System.Windows.Forms.CheckBox()
        Me.chkCob = New System.Windows.Forms.CheckBox()
        Me.chkDonacions182 = New System.Windows.Forms.CheckBox()
        Me.chkIRPF = New System.Windows.Forms.CheckBox()
        Me.chkIva = New System.Windows.Forms.CheckBox()
        Me.optParcial = New System.Windows.Forms.RadioButton()
        Me.optTot = New System.Windows.Forms.RadioButton()
        Me.grpSeleccio = New System.Windows.Forms.GroupBox()
        Me.grpDates = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtdata1 = New System.Windows.Forms.TextBox()
        Me.txtdata0 = New System.Windows.Forms.TextBox()
        Me.grpNumeros = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNum1 = New System.Windows.Forms.TextBox()
        Me.txtNum0 = New System.Windows.Forms.TextBox()
        Me.lblDiariD = New System.Windows.Forms.Label()
        Me.ComboDiarisDesti = New System.Windows.Forms.ComboBox()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.optNumero = New System.Windows.Forms.RadioButton()
        Me.lblDiariO = New System.Windows.Forms.Label()
        Me.comboDiarisOrigen = New System.Windows.Forms.ComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProcesEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpActual.SuspendLayout()
        Me.grpAnexa.SuspendLayout()
        Me.grpTotalParcial.SuspendLayout()
        Me.grpAuxiliars.SuspendLayout()
        Me.grpSeleccio.SuspendLayout()
        Me.grpDates.SuspendLayout()
        Me.grpNumeros.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpActual
        '
        Me.grpActual.Controls.Add(Me.lblActual)
        Me.grpActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpActual.Location = New System.Drawing.Point(5, 8)
        Me.grpActual.Name = "grpActual"
        Me.grpActual.Size = New System.Drawing.Size(777, 55)
        Me.grpActual.TabIndex = 2
        Me.grpActual.TabStop = False
        Me.grpActual.Tag = "5601"
        Me.grpActual.Text = "Comptabilitat actual :"
        '
        'lblActual
        '
        Me.lblActual.AutoSize = True
        Me.lblActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActual.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblActual.Location = New System.Drawing.Point(10, 26)
        Me.lblActual.Name = "lblActual"
        Me.lblActual.Size = New System.Drawing.Size(47, 13)
        Me.lblActual.TabIndex = 149
        Me.lblActual.Tag = ""
        Me.lblActual.Text = "lblActual"
        '
        'grpAnexa
        '
        Me.grpAnexa.Controls.Add(Me.btnTriaCarpeta)
        Me.grpAnexa.Controls.Add(Me.txtAnexa)
        Me.grpAnexa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnexa.Location = New System.Drawing.Point(5, 84)
        Me.grpAnexa.Name = "grpAnexa"
        Me.grpAnexa.Size = New System.Drawing.Size(777, 60)
        Me.grpAnexa.TabIndex = 3
        Me.grpAnexa.TabStop = False
        Me.grpAnexa.Tag = "5602"
        Me.grpAnexa.Text = "Comptabilitat orígen de les dades a anexionar :"
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"), System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(746, 21)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 0
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = True
        '
        'txtAnexa
        '
        Me.txtAnexa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnexa.Location = New System.Drawing.Point(13, 22)
        Me.txtAnexa.Name = "txtAnexa"
        Me.txtAnexa.ReadOnly = True
        Me.txtAnexa.Size = New System.Drawing.Size(727, 20)
        Me.txtAnexa.TabIndex = 150
        '
        'grpTotalParcial
        '
        Me.grpTotalParcial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpTotalParcial.Controls.Add(Me.grpAuxiliars)
        Me.grpTotalParcial.Controls.Add(Me.optParcial)
        Me.grpTotalParcial.Controls.Add(Me.optTot)
        Me.grpTotalParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTotalParcial.Location = New System.Drawing.Point(5, 160)
        Me.grpTotalParcial.Name = "grpTotalParcial"
        Me.grpTotalParcial.Size = New System.Drawing.Size(322, 225)
        Me.grpTotalParcial.TabIndex = 4
        Me.grpTotalParcial.TabStop = False
        Me.grpTotalParcial.Tag = "5603"
        Me.grpTotalParcial.Text = "Informació a anexionar : "
        Me.grpTotalParcial.Visible = False
        '
        'grpAuxiliars
        '
        Me.grpAuxiliars.Controls.Add(Me.chkNotes)
        Me.grpAuxiliars.Controls.Add(Me.chkPag)
        Me.grpAuxiliars.Controls.Add(Me.chkCob)
        Me.grpAuxiliars.Controls.Add(Me.chkDonacions182)
        Me.grpAuxiliars.Controls.Add(Me.chkIRPF)
        Me.grpAuxiliars.Controls.Add(Me.chkIva)
        Me.grpAuxiliars.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAuxiliars.Location = New System.Drawing.Point(7, 66)
        Me.grpAuxiliars.Name = "grpAuxiliars"
        Me.grpAuxiliars.Size = New System.Drawing.Size(309, 140)
        Me.grpAuxiliars.TabIndex = 14
        Me.grpAuxiliars.TabStop = False
        Me.grpAuxiliars.Tag = "Incloure els registres auxiliars afectats{ES}Incluir los registros auxiliares afe" & _
            "ctados"
        Me.grpAuxiliars.Text = "Incloure els registres auxiliars afectats"
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotes.Location = New System.Drawing.Point(23, 110)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(190, 17)
        Me.chkNotes.TabIndex = 19
        Me.chkNotes.Tag = "1360.504"
        Me.chkNotes.Text = "Notes Informatives d'assentaments"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'chkPag
        '
        Me.chkPag.AutoSize = True
        Me.chkPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPag.Location = New System.Drawing.Point(23, 94)
        Me.chkPag.Name = "chkPag"
        Me.chkPag.Size = New System.Drawing.Size(102, 17)
        Me.chkPag.TabIndex = 18
        Me.chkPag.Tag = "6110.04"
        Me.chkPag.Text = "Efectes a Pagar"
        Me.chkPag.UseVisualStyleBackColor = True
        '
        'chkCob
        '
        Me.chkCob.AutoSize = True
        Me.chkCob.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCob.Location = New System.Drawing.Point(23, 78)
        Me.chkCob.Name = "chkCob"
        Me.chkCob.Size = New System.Drawing.Size(105, 17)
        Me.chkCob.TabIndex = 17
        Me.chkCob.Tag = "6110.03"
        Me.chkCob.Text = "Efectes a Cobrar"
        Me.chkCob.UseVisualStyleBackColor = True
        '
        'chkDonacions182
        '
        Me.chkDonacions182.AutoSize = True
        Me.chkDonacions182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDonacions182.Location = New System.Drawing.Point(23, 62)
        Me.chkDonacions182.Name = "chkDonacions182"
        Me.chkDonacions182.Size = New System.Drawing.Size(192, 17)
        Me.chkDonacions182.TabIndex = 16
        Me.chkDonacions182.Tag = "6110.13"
        Me.chkDonacions182.Text = "Registre de Donacions (model 182)"
        Me.chkDonacions182.UseVisualStyleBackColor = True
        '
        'chkIRPF
        '
        Me.chkIRPF.AutoSize = True
        Me.chkIRPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIRPF.Location = New System.Drawing.Point(23, 46)
        Me.chkIRPF.Name = "chkIRPF"
        Me.chkIRPF.Size = New System.Drawing.Size(159, 17)
        Me.chkIRPF.TabIndex = 15
        Me.chkIRPF.Tag = "6110.02"
        Me.chkIRPF.Text = "Registre de retencions IRPF"
        Me.chkIRPF.UseVisualStyleBackColor = True
        '
        'chkIva
        '
        Me.chkIva.AutoSize = True
        Me.chkIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIva.Location = New System.Drawing.Point(23, 30)
        Me.chkIva.Name = "chkIva"
        Me.chkIva.Size = New System.Drawing.Size(91, 17)
        Me.chkIva.TabIndex = 14
        Me.chkIva.Tag = "6110.01"
        Me.chkIva.Text = "Registre d'Iva"
        Me.chkIva.UseVisualStyleBackColor = True
        '
        'optParcial
        '
        Me.optParcial.AutoSize = True
        Me.optParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optParcial.Location = New System.Drawing.Point(13, 43)
        Me.optParcial.Name = "optParcial"
        Me.optParcial.Size = New System.Drawing.Size(173, 17)
        Me.optParcial.TabIndex = 1
        Me.optParcial.Tag = "5603.002"
        Me.optParcial.Text = "Només un grup d'assentaments"
        Me.optParcial.UseVisualStyleBackColor = True
        '
        'optTot
        '
        Me.optTot.AutoSize = True
        Me.optTot.Checked = True
        Me.optTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTot.Location = New System.Drawing.Point(13, 21)
        Me.optTot.Name = "optTot"
        Me.optTot.Size = New System.Drawing.Size(116, 17)
        Me.optTot.TabIndex = 0
        Me.optTot.TabStop = True
        Me.optTot.Tag = "5603.001"
        Me.optTot.Text = "TOTA la informació"
        Me.optTot.UseVisualStyleBackColor = True
        '
        'grpSeleccio
        '
        Me.grpSeleccio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSeleccio.Controls.Add(Me.grpDates)
        Me.grpSeleccio.Controls.Add(Me.grpNumeros)
        Me.grpSeleccio.Controls.Add(Me.lblDiariD)
        Me.grpSeleccio.Controls.Add(Me.ComboDiarisDesti)
        Me.grpSeleccio.Controls.Add(Me.optData)
        Me.grpSeleccio.Controls.Add(Me.optNumero)
        Me.grpSeleccio.Controls.Add(Me.lblDiariO)
        Me.grpSeleccio.Controls.Add(Me.comboDiarisOrigen)
        Me.grpSeleccio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSeleccio.Location = New System.Drawing.Point(333, 160)
        Me.grpSeleccio.Name = "grpSeleccio"
        Me.grpSeleccio.Size = New System.Drawing.Size(449, 225)
        Me.grpSeleccio.TabIndex = 5
        Me.grpSeleccio.TabStop = False
        Me.grpSeleccio.Tag = "6108"
        Me.grpSeleccio.Text = "Periode de l'exercici comptable:"
        Me.grpSeleccio.Visible = False
        '
        'grpDates
        '
        Me.grpDates.Controls.Add(Me.Label8)
        Me.grpDates.Controls.Add(Me.Label9)
        Me.grpDates.Controls.Add(Me.txtdata1)
        Me.grpDates.Controls.Add(Me.txtdata0)
        Me.grpDates.Location = New System.Drawing.Point(204, 84)
        Me.grpDates.Name = "grpDates"
        Me.grpDates.Size = New System.Drawing.Size(236, 41)
        Me.grpDates.TabIndex = 160
        Me.grpDates.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 156
        Me.Label8.Tag = "101.001"
        Me.Label8.Text = "del"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(125, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 13)
        Me.Label9.TabIndex = 155
        Me.Label9.Tag = "100.001"
        Me.Label9.Text = "al"
        '
        'txtdata1
        '
        Me.txtdata1.Location = New System.Drawing.Point(148, 14)
        Me.txtdata1.Name = "txtdata1"
        Me.txtdata1.Size = New System.Drawing.Size(80, 20)
        Me.txtdata1.TabIndex = 154
        '
        'txtdata0
        '
        Me.txtdata0.Location = New System.Drawing.Point(38, 14)
        Me.txtdata0.Name = "txtdata0"
        Me.txtdata0.Size = New System.Drawing.Size(80, 20)
        Me.txtdata0.TabIndex = 153
        '
        'grpNumeros
        '
        Me.grpNumeros.Controls.Add(Me.Label4)
        Me.grpNumeros.Controls.Add(Me.Label1)
        Me.grpNumeros.Controls.Add(Me.txtNum1)
        Me.grpNumeros.Controls.Add(Me.txtNum0)
        Me.grpNumeros.Location = New System.Drawing.Point(204, 43)
        Me.grpNumeros.Name = "grpNumeros"
        Me.grpNumeros.Size = New System.Drawing.Size(236, 41)
        Me.grpNumeros.TabIndex = 159
        Me.grpNumeros.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 152
        Me.Label4.Tag = "101.001"
        Me.Label4.Text = "del"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(124, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 13)
        Me.Label1.TabIndex = 151
        Me.Label1.Tag = "100.001"
        Me.Label1.Text = "al"
        '
        'txtNum1
        '
        Me.txtNum1.Location = New System.Drawing.Point(147, 13)
        Me.txtNum1.Name = "txtNum1"
        Me.txtNum1.Size = New System.Drawing.Size(80, 20)
        Me.txtNum1.TabIndex = 150
        '
        'txtNum0
        '
        Me.txtNum0.Location = New System.Drawing.Point(37, 13)
        Me.txtNum0.Name = "txtNum0"
        Me.txtNum0.Size = New System.Drawing.Size(80, 20)
        Me.txtNum0.TabIndex = 149
        '
        'lblDiariD
        '
        Me.lblDiariD.Location = New System.Drawing.Point(11, 140)
        Me.lblDiariD.Name = "lblDiariD"
        Me.lblDiariD.Size = New System.Drawing.Size(107, 15)
        Me.lblDiariD.TabIndex = 158
        Me.lblDiariD.Tag = "51.033"
        Me.lblDiariD.Text = "Diari destinació:"
        Me.lblDiariD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboDiarisDesti
        '
        Me.ComboDiarisDesti.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDiarisDesti.FormattingEnabled = True
        Me.ComboDiarisDesti.Location = New System.Drawing.Point(124, 138)
        Me.ComboDiarisDesti.Name = "ComboDiarisDesti"
        Me.ComboDiarisDesti.Size = New System.Drawing.Size(142, 22)
        Me.ComboDiarisDesti.TabIndex = 157
        '
        'optData
        '
        Me.optData.AutoSize = True
        Me.optData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optData.Location = New System.Drawing.Point(25, 99)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(154, 17)
        Me.optData.TabIndex = 148
        Me.optData.Tag = "5604.001"
        Me.optData.Text = "per la DATA d'assentament"
        Me.optData.UseVisualStyleBackColor = True
        '
        'optNumero
        '
        Me.optNumero.AutoSize = True
        Me.optNumero.Checked = True
        Me.optNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNumero.Location = New System.Drawing.Point(25, 59)
        Me.optNumero.Name = "optNumero"
        Me.optNumero.Size = New System.Drawing.Size(151, 17)
        Me.optNumero.TabIndex = 147
        Me.optNumero.TabStop = True
        Me.optNumero.Tag = "5604.002"
        Me.optNumero.Text = "pel Número d'Assentament"
        Me.optNumero.UseVisualStyleBackColor = True
        '
        'lblDiariO
        '
        Me.lblDiariO.Location = New System.Drawing.Point(8, 23)
        Me.lblDiariO.Name = "lblDiariO"
        Me.lblDiariO.Size = New System.Drawing.Size(110, 15)
        Me.lblDiariO.TabIndex = 144
        Me.lblDiariO.Tag = "51.032"
        Me.lblDiariO.Text = "Diari origen:"
        Me.lblDiariO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiarisOrigen
        '
        Me.comboDiarisOrigen.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiarisOrigen.FormattingEnabled = True
        Me.comboDiarisOrigen.Location = New System.Drawing.Point(124, 21)
        Me.comboDiarisOrigen.Name = "comboDiarisOrigen"
        Me.comboDiarisOrigen.Size = New System.Drawing.Size(142, 22)
        Me.comboDiarisOrigen.TabIndex = 143
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(624, 395)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Enabled = False
        Me.btnAcceptar.Location = New System.Drawing.Point(706, 395)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 8
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProcesEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(794, 22)
        Me.StatusStrip1.TabIndex = 166
        '
        'ToolStripProcesEnCurs
        '
        Me.ToolStripProcesEnCurs.Name = "ToolStripProcesEnCurs"
        Me.ToolStripProcesEnCurs.Size = New System.Drawing.Size(0, 17)
        '
        'frmAnexionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 453)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpSeleccio)
        Me.Controls.Add(Me.grpTotalParcial)
        Me.Controls.Add(Me.grpActual)
        Me.Controls.Add(Me.grpAnexa)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(810, 440)
        Me.Name = "frmAnexionar"
        Me.Tag = "5600"
        Me.Text = "Anexionar informació d'una altre comptabilitat"
        Me.grpActual.ResumeLayout(False)
        Me.grpActual.PerformLayout()
        Me.grpAnexa.ResumeLayout(False)
        Me.grpAnexa.PerformLayout()
        Me.grpTotalParcial.ResumeLayout(False)
        Me.grpTotalParcial.PerformLayout()
        Me.grpAuxiliars.ResumeLayout(False)
        Me.grpAuxiliars.PerformLayout()
        Me.grpSeleccio.ResumeLayout(False)
        Me.grpSeleccio.PerformLayout()
        Me.grpDates.ResumeLayout(False)
        Me.grpDates.PerformLayout()
        Me.grpNumeros.ResumeLayout(False)
        Me.grpNumeros.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpActual As GroupBox
    Friend WithEvents lblActual As Label
    Friend WithEvents grpAnexa As GroupBox
    Friend WithEvents btnTriaCarpeta As Button
    Friend WithEvents txtAnexa As TextBox
    Friend WithEvents grpTotalParcial As GroupBox
    Friend WithEvents optParcial As RadioButton
    Friend WithEvents optTot As RadioButton
    Friend WithEvents grpAuxiliars As GroupBox
    Friend WithEvents chkNotes As CheckBox
    Friend WithEvents chkPag As CheckBox
    Friend WithEvents chkCob As CheckBox
    Friend WithEvents chkDonacions182 As CheckBox
    Friend WithEvents chkIRPF As CheckBox
    Friend WithEvents chkIva As CheckBox
    Friend WithEvents grpSeleccio As GroupBox
End Class
