<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportació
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportació))
        Me.grpOrigen = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.comboMesosZ = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPeríode = New System.Windows.Forms.Label()
        Me.comboMesosA = New System.Windows.Forms.ComboBox()
        Me.chkIncloureComptesSuperiors = New System.Windows.Forms.CheckBox()
        Me.btnTriaCompteZ = New System.Windows.Forms.Button()
        Me.btnTriaCompteA = New System.Windows.Forms.Button()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.lblCodiZ = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.lblCodiA = New System.Windows.Forms.Label()
        Me.lblNivellsText = New System.Windows.Forms.Label()
        Me.lblNivellsB = New System.Windows.Forms.Label()
        Me.txtNivell = New System.Windows.Forms.TextBox()
        Me.lblNivellsA = New System.Windows.Forms.Label()
        Me.optCostos = New System.Windows.Forms.RadioButton()
        Me.optFinancera = New System.Windows.Forms.RadioButton()
        Me.grpDestinació = New System.Windows.Forms.GroupBox()
        Me.txtNouFitxer = New System.Windows.Forms.TextBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optFormatTXT = New System.Windows.Forms.RadioButton()
        Me.optFormatXLS = New System.Windows.Forms.RadioButton()
        Me.optFormatCSV = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.grpTipus = New System.Windows.Forms.GroupBox()
        Me.optExtrMov = New System.Windows.Forms.RadioButton()
        Me.optDHMens = New System.Windows.Forms.RadioButton()
        Me.optDHAcum = New System.Windows.Forms.RadioButton()
        Me.optSaldosMens = New System.Windows.Forms.RadioButton()
        Me.optSaldosAcum = New System.Windows.Forms.RadioButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.lblCancelarElProcés = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpOrigen.SuspendLayout()
        Me.grpDestinació.SuspendLayout()
        Me.grpTipus.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOrigen
        '
        Me.grpOrigen.Controls.Add(Me.Label6)
        Me.grpOrigen.Controls.Add(Me.comboMesosZ)
        Me.grpOrigen.Controls.Add(Me.Label5)
        Me.grpOrigen.Controls.Add(Me.lblPeríode)
        Me.grpOrigen.Controls.Add(Me.comboMesosA)
        Me.grpOrigen.Controls.Add(Me.chkIncloureComptesSuperiors)
        Me.grpOrigen.Controls.Add(Me.btnTriaCompteZ)
        Me.grpOrigen.Controls.Add(Me.btnTriaCompteA)
        Me.grpOrigen.Controls.Add(Me.txtCodiZ)
        Me.grpOrigen.Controls.Add(Me.lblCodiZ)
        Me.grpOrigen.Controls.Add(Me.txtCodiA)
        Me.grpOrigen.Controls.Add(Me.lblCodiA)
        Me.grpOrigen.Controls.Add(Me.lblNivellsText)
        Me.grpOrigen.Controls.Add(Me.lblNivellsB)
        Me.grpOrigen.Controls.Add(Me.txtNivell)
        Me.grpOrigen.Controls.Add(Me.lblNivellsA)
        Me.grpOrigen.Controls.Add(Me.optCostos)
        Me.grpOrigen.Controls.Add(Me.optFinancera)
        Me.grpOrigen.Location = New System.Drawing.Point(12, 12)
        Me.grpOrigen.Name = "grpOrigen"
        Me.grpOrigen.Size = New System.Drawing.Size(382, 245)
        Me.grpOrigen.TabIndex = 0
        Me.grpOrigen.TabStop = False
        Me.grpOrigen.Tag = "5910"
        Me.grpOrigen.Text = "Origen"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(205, 206)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "a"
        '
        'comboMesosZ
        '
        Me.comboMesosZ.FormattingEnabled = True
        Me.comboMesosZ.Location = New System.Drawing.Point(230, 203)
        Me.comboMesosZ.Name = "comboMesosZ"
        Me.comboMesosZ.Size = New System.Drawing.Size(118, 21)
        Me.comboMesosZ.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(55, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "de "
        '
        'lblPeríode
        '
        Me.lblPeríode.AutoSize = True
        Me.lblPeríode.Location = New System.Drawing.Point(193, 187)
        Me.lblPeríode.Name = "lblPeríode"
        Me.lblPeríode.Size = New System.Drawing.Size(45, 13)
        Me.lblPeríode.TabIndex = 13
        Me.lblPeríode.Tag = "36.001"
        Me.lblPeríode.Text = "Període"
        '
        'comboMesosA
        '
        Me.comboMesosA.FormattingEnabled = True
        Me.comboMesosA.Location = New System.Drawing.Point(80, 203)
        Me.comboMesosA.Name = "comboMesosA"
        Me.comboMesosA.Size = New System.Drawing.Size(118, 21)
        Me.comboMesosA.TabIndex = 15
        '
        'chkIncloureComptesSuperiors
        '
        Me.chkIncloureComptesSuperiors.AutoSize = True
        Me.chkIncloureComptesSuperiors.Location = New System.Drawing.Point(58, 161)
        Me.chkIncloureComptesSuperiors.Name = "chkIncloureComptesSuperiors"
        Me.chkIncloureComptesSuperiors.Size = New System.Drawing.Size(215, 17)
        Me.chkIncloureComptesSuperiors.TabIndex = 12
        Me.chkIncloureComptesSuperiors.Tag = "5910.001"
        Me.chkIncloureComptesSuperiors.Text = "Incloure els comptes de nivells superiors"
        Me.chkIncloureComptesSuperiors.UseVisualStyleBackColor = True
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(271, 124)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 11
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(271, 100)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 8
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(163, 126)
        Me.txtCodiZ.MaxLength = 18
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(102, 20)
        Me.txtCodiZ.TabIndex = 10
        '
        'lblCodiZ
        '
        Me.lblCodiZ.Location = New System.Drawing.Point(13, 127)
        Me.lblCodiZ.Name = "lblCodiZ"
        Me.lblCodiZ.Size = New System.Drawing.Size(148, 17)
        Me.lblCodiZ.TabIndex = 9
        Me.lblCodiZ.Tag = "9.012"
        Me.lblCodiZ.Text = "compte superior"
        Me.lblCodiZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(163, 102)
        Me.txtCodiA.MaxLength = 18
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(102, 20)
        Me.txtCodiA.TabIndex = 7
        '
        'lblCodiA
        '
        Me.lblCodiA.Location = New System.Drawing.Point(10, 103)
        Me.lblCodiA.Name = "lblCodiA"
        Me.lblCodiA.Size = New System.Drawing.Size(151, 17)
        Me.lblCodiA.TabIndex = 6
        Me.lblCodiA.Tag = "9.011"
        Me.lblCodiA.Text = "compte inferior"
        Me.lblCodiA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNivellsText
        '
        Me.lblNivellsText.AutoSize = True
        Me.lblNivellsText.Location = New System.Drawing.Point(193, 69)
        Me.lblNivellsText.Name = "lblNivellsText"
        Me.lblNivellsText.Size = New System.Drawing.Size(40, 13)
        Me.lblNivellsText.TabIndex = 5
        Me.lblNivellsText.Tag = ""
        Me.lblNivellsText.Text = "2,3,4,9"
        '
        'lblNivellsB
        '
        Me.lblNivellsB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivellsB.Location = New System.Drawing.Point(42, 82)
        Me.lblNivellsB.Name = "lblNivellsB"
        Me.lblNivellsB.Size = New System.Drawing.Size(115, 13)
        Me.lblNivellsB.TabIndex = 4
        Me.lblNivellsB.Tag = "( longitud del codi ){ES}( longitud del código )"
        Me.lblNivellsB.Text = "( longitud del codi )"
        Me.lblNivellsB.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNivell
        '
        Me.txtNivell.Location = New System.Drawing.Point(163, 66)
        Me.txtNivell.Name = "txtNivell"
        Me.txtNivell.Size = New System.Drawing.Size(24, 20)
        Me.txtNivell.TabIndex = 3
        Me.txtNivell.Text = "99"
        '
        'lblNivellsA
        '
        Me.lblNivellsA.Location = New System.Drawing.Point(23, 69)
        Me.lblNivellsA.Name = "lblNivellsA"
        Me.lblNivellsA.Size = New System.Drawing.Size(134, 13)
        Me.lblNivellsA.TabIndex = 2
        Me.lblNivellsA.Tag = "3010.001"
        Me.lblNivellsA.Text = "Comptes fins a nivell:"
        Me.lblNivellsA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optCostos
        '
        Me.optCostos.AutoSize = True
        Me.optCostos.Location = New System.Drawing.Point(55, 43)
        Me.optCostos.Name = "optCostos"
        Me.optCostos.Size = New System.Drawing.Size(134, 17)
        Me.optCostos.TabIndex = 1
        Me.optCostos.Tag = "50.002"
        Me.optCostos.Text = "Comptabilitat de costos"
        Me.optCostos.UseVisualStyleBackColor = True
        '
        'optFinancera
        '
        Me.optFinancera.AutoSize = True
        Me.optFinancera.Checked = True
        Me.optFinancera.Location = New System.Drawing.Point(55, 20)
        Me.optFinancera.Name = "optFinancera"
        Me.optFinancera.Size = New System.Drawing.Size(132, 17)
        Me.optFinancera.TabIndex = 0
        Me.optFinancera.TabStop = True
        Me.optFinancera.Tag = "50.001"
        Me.optFinancera.Text = "Comptabilitat financera"
        Me.optFinancera.UseVisualStyleBackColor = True
        '
        'grpDestinació
        '
        Me.grpDestinació.Controls.Add(Me.txtNouFitxer)
        Me.grpDestinació.Controls.Add(Me.btnTriaArxiu)
        Me.grpDestinació.Controls.Add(Me.Label8)
        Me.grpDestinació.Controls.Add(Me.optFormatTXT)
        Me.grpDestinació.Controls.Add(Me.optFormatXLS)
        Me.grpDestinació.Controls.Add(Me.optFormatCSV)
        Me.grpDestinació.Controls.Add(Me.Label7)
        Me.grpDestinació.Location = New System.Drawing.Point(12, 267)
        Me.grpDestinació.Name = "grpDestinació"
        Me.grpDestinació.Size = New System.Drawing.Size(670, 122)
        Me.grpDestinació.TabIndex = 2
        Me.grpDestinació.TabStop = False
        Me.grpDestinació.Tag = "5930"
        Me.grpDestinació.Text = "Destinació"
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Location = New System.Drawing.Point(148, 87)
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(505, 20)
        Me.txtNouFitxer.TabIndex = 6
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(120, 85)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 5
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "Arxiu{ES}Archivo"
        Me.Label8.Text = "Arxiu"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optFormatTXT
        '
        Me.optFormatTXT.AutoSize = True
        Me.optFormatTXT.Location = New System.Drawing.Point(108, 62)
        Me.optFormatTXT.Name = "optFormatTXT"
        Me.optFormatTXT.Size = New System.Drawing.Size(103, 17)
        Me.optFormatTXT.TabIndex = 3
        Me.optFormatTXT.Tag = "5930.011"
        Me.optFormatTXT.Text = "Arxiu de text (txt)"
        Me.optFormatTXT.UseVisualStyleBackColor = True
        '
        'optFormatXLS
        '
        Me.optFormatXLS.AutoSize = True
        Me.optFormatXLS.Location = New System.Drawing.Point(108, 39)
        Me.optFormatXLS.Name = "optFormatXLS"
        Me.optFormatXLS.Size = New System.Drawing.Size(137, 17)
        Me.optFormatXLS.TabIndex = 2
        Me.optFormatXLS.Tag = "5930.012"
        Me.optFormatXLS.Text = "Full de càlcul Excel (xls)"
        Me.optFormatXLS.UseVisualStyleBackColor = True
        '
        'optFormatCSV
        '
        Me.optFormatCSV.AutoSize = True
        Me.optFormatCSV.Location = New System.Drawing.Point(109, 16)
        Me.optFormatCSV.Name = "optFormatCSV"
        Me.optFormatCSV.Size = New System.Drawing.Size(192, 17)
        Me.optFormatCSV.TabIndex = 1
        Me.optFormatCSV.Tag = "5930.015"
        Me.optFormatCSV.Text = "Arxiu de text compatible Excel (csv)"
        Me.optFormatCSV.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "5930.01"
        Me.Label7.Text = "Format :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(603, 394)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(77, 30)
        Me.btnAcceptar.TabIndex = 3
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'grpTipus
        '
        Me.grpTipus.Controls.Add(Me.optExtrMov)
        Me.grpTipus.Controls.Add(Me.optDHMens)
        Me.grpTipus.Controls.Add(Me.optDHAcum)
        Me.grpTipus.Controls.Add(Me.optSaldosMens)
        Me.grpTipus.Controls.Add(Me.optSaldosAcum)
        Me.grpTipus.Location = New System.Drawing.Point(400, 12)
        Me.grpTipus.Name = "grpTipus"
        Me.grpTipus.Size = New System.Drawing.Size(279, 138)
        Me.grpTipus.TabIndex = 1
        Me.grpTipus.TabStop = False
        Me.grpTipus.Tag = "5920"
        Me.grpTipus.Text = "Tipus d'informació"
        '
        'optExtrMov
        '
        Me.optExtrMov.AutoSize = True
        Me.optExtrMov.Location = New System.Drawing.Point(12, 113)
        Me.optExtrMov.Name = "optExtrMov"
        Me.optExtrMov.Size = New System.Drawing.Size(132, 17)
        Me.optExtrMov.TabIndex = 4
        Me.optExtrMov.Tag = "5920.003"
        Me.optExtrMov.Text = "Extracte de moviments"
        Me.optExtrMov.UseVisualStyleBackColor = True
        '
        'optDHMens
        '
        Me.optDHMens.AutoSize = True
        Me.optDHMens.Location = New System.Drawing.Point(12, 90)
        Me.optDHMens.Name = "optDHMens"
        Me.optDHMens.Size = New System.Drawing.Size(139, 17)
        Me.optDHMens.TabIndex = 3
        Me.optDHMens.Tag = "5920.005"
        Me.optDHMens.Text = "Deure i Haver Mensuals"
        Me.optDHMens.UseVisualStyleBackColor = True
        '
        'optDHAcum
        '
        Me.optDHAcum.AutoSize = True
        Me.optDHAcum.Location = New System.Drawing.Point(12, 67)
        Me.optDHAcum.Name = "optDHAcum"
        Me.optDHAcum.Size = New System.Drawing.Size(143, 17)
        Me.optDHAcum.TabIndex = 2
        Me.optDHAcum.Tag = "5920.002"
        Me.optDHAcum.Text = "Deure i Haver Acumulats"
        Me.optDHAcum.UseVisualStyleBackColor = True
        '
        'optSaldosMens
        '
        Me.optSaldosMens.AutoSize = True
        Me.optSaldosMens.Location = New System.Drawing.Point(12, 43)
        Me.optSaldosMens.Name = "optSaldosMens"
        Me.optSaldosMens.Size = New System.Drawing.Size(103, 17)
        Me.optSaldosMens.TabIndex = 1
        Me.optSaldosMens.Tag = "5920.004"
        Me.optSaldosMens.Text = "Salsos mensuals"
        Me.optSaldosMens.UseVisualStyleBackColor = True
        '
        'optSaldosAcum
        '
        Me.optSaldosAcum.AutoSize = True
        Me.optSaldosAcum.Checked = True
        Me.optSaldosAcum.Location = New System.Drawing.Point(12, 20)
        Me.optSaldosAcum.Name = "optSaldosAcum"
        Me.optSaldosAcum.Size = New System.Drawing.Size(108, 17)
        Me.optSaldosAcum.TabIndex = 0
        Me.optSaldosAcum.TabStop = True
        Me.optSaldosAcum.Tag = "5920.001"
        Me.optSaldosAcum.Text = "Saldos acumulats"
        Me.optSaldosAcum.UseVisualStyleBackColor = True
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 395)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(16, 16)
        Me.lblProcésEnCurs.TabIndex = 5
        Me.lblProcésEnCurs.Text = "--"
        '
        'lblCancelarElProcés
        '
        Me.lblCancelarElProcés.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCancelarElProcés.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelarElProcés.ForeColor = System.Drawing.Color.Navy
        Me.lblCancelarElProcés.Location = New System.Drawing.Point(262, 406)
        Me.lblCancelarElProcés.Name = "lblCancelarElProcés"
        Me.lblCancelarElProcés.Size = New System.Drawing.Size(335, 20)
        Me.lblCancelarElProcés.TabIndex = 169
        Me.lblCancelarElProcés.Tag = "( Per cancel·lar el procés, premeu la tecla [Esc] ){ES}( Para cancelar el proceso," & _
            " pulse la tecla [Esc] )"
        Me.lblCancelarElProcés.Text = "( Per cancel·lar el procés, premeu la tecla [Esc] )"
        Me.lblCancelarElProcés.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'frmExportació
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 431)
        Me.Controls.Add(Me.lblCancelarElProcés)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.grpTipus)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpDestinació)
        Me.Controls.Add(Me.grpOrigen)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 470)
        Me.Name = "frmExportació"
        Me.KeyPreview = True
        Me.Tag = "1059"
        Me.Text = "Exportar informació"
        Me.grpOrigen.ResumeLayout(False)
        Me.grpOrigen.PerformLayout()
        Me.grpDestinació.ResumeLayout(False)
        Me.grpDestinació.PerformLayout()
        Me.grpTipus.ResumeLayout(False)
        Me.grpTipus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOrigen As System.Windows.Forms.GroupBox
    Friend WithEvents grpDestinació As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents optCostos As System.Windows.Forms.RadioButton
    Friend WithEvents optFinancera As System.Windows.Forms.RadioButton
    Friend WithEvents lblNivellsText As System.Windows.Forms.Label
    Friend WithEvents lblNivellsB As System.Windows.Forms.Label
    Friend WithEvents txtNivell As System.Windows.Forms.TextBox
    Friend WithEvents lblNivellsA As System.Windows.Forms.Label
    Friend WithEvents chkIncloureComptesSuperiors As System.Windows.Forms.CheckBox
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiZ As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiA As System.Windows.Forms.Label
    Friend WithEvents comboMesosA As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents comboMesosZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPeríode As System.Windows.Forms.Label
    Friend WithEvents grpTipus As System.Windows.Forms.GroupBox
    Friend WithEvents optExtrMov As System.Windows.Forms.RadioButton
    Friend WithEvents optDHMens As System.Windows.Forms.RadioButton
    Friend WithEvents optDHAcum As System.Windows.Forms.RadioButton
    Friend WithEvents optSaldosMens As System.Windows.Forms.RadioButton
    Friend WithEvents optSaldosAcum As System.Windows.Forms.RadioButton
    Friend WithEvents optFormatTXT As System.Windows.Forms.RadioButton
    Friend WithEvents optFormatXLS As System.Windows.Forms.RadioButton
    Friend WithEvents optFormatCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNouFitxer As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents lblCancelarElProcés As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
