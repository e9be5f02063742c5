<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResumCliPro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResumCliPro))
        Me.grpTipus = New System.Windows.Forms.GroupBox()
        Me.optPro = New System.Windows.Forms.RadioButton()
        Me.optCli = New System.Windows.Forms.RadioButton()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.btnTriaCompteZ = New System.Windows.Forms.Button()
        Me.btnTriaCompteA = New System.Windows.Forms.Button()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.comboPerA = New System.Windows.Forms.ComboBox()
        Me.comboPerZ = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblMonedaZ = New System.Windows.Forms.Label()
        Me.txtAcumulatZ = New System.Windows.Forms.TextBox()
        Me.lblMonedaA = New System.Windows.Forms.Label()
        Me.txtAcumulatA = New System.Windows.Forms.TextBox()
        Me.grpOrdre = New System.Windows.Forms.GroupBox()
        Me.chkAgruparNif = New System.Windows.Forms.CheckBox()
        Me.optOrdNif = New System.Windows.Forms.RadioButton()
        Me.optOrdImport = New System.Windows.Forms.RadioButton()
        Me.optOrdDescripció = New System.Windows.Forms.RadioButton()
        Me.optOrdCodi = New System.Windows.Forms.RadioButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpTipus.SuspendLayout()
        Me.grpOrdre.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTipus
        '
        Me.grpTipus.Controls.Add(Me.optPro)
        Me.grpTipus.Controls.Add(Me.optCli)
        Me.grpTipus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTipus.ForeColor = System.Drawing.Color.Navy
        Me.grpTipus.Location = New System.Drawing.Point(9, 11)
        Me.grpTipus.Name = "grpTipus"
        Me.grpTipus.Size = New System.Drawing.Size(444, 92)
        Me.grpTipus.TabIndex = 0
        Me.grpTipus.TabStop = False
        Me.grpTipus.Tag = "1035.001"
        Me.grpTipus.Text = "Tipus de Resum : "
        '
        'optPro
        '
        Me.optPro.AutoSize = True
        Me.optPro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPro.Location = New System.Drawing.Point(20, 59)
        Me.optPro.Name = "optPro"
        Me.optPro.Size = New System.Drawing.Size(301, 17)
        Me.optPro.TabIndex = 1
        Me.optPro.TabStop = True
        Me.optPro.Tag = "1035.003"
        Me.optPro.Text = "PROVEÏDORS (Valors acumulats al HAVER dels comptes)"
        Me.optPro.UseVisualStyleBackColor = True
        '
        'optCli
        '
        Me.optCli.AutoSize = True
        Me.optCli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCli.Location = New System.Drawing.Point(20, 26)
        Me.optCli.Name = "optCli"
        Me.optCli.Size = New System.Drawing.Size(276, 17)
        Me.optCli.TabIndex = 0
        Me.optCli.TabStop = True
        Me.optCli.Tag = "1035.002"
        Me.optCli.Text = "CLIENTS (Valors acumulats al DEURE dels comptes)"
        Me.optCli.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(397, 301)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 4
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(355, 148)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 111
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(198, 148)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 110
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(289, 150)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiZ.TabIndex = 109
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 108
        Me.Label2.Tag = "11.003"
        Me.Label2.Text = "Import acumulat"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(132, 150)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 107
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 106
        Me.Label1.Tag = "9.002"
        Me.Label1.Text = "Comptes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(6, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 112
        Me.Label3.Tag = "36"
        Me.Label3.Text = "Periode"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(268, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 114
        Me.Label5.Tag = "100.001"
        Me.Label5.Text = "al"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(108, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 113
        Me.Label4.Tag = "101.001"
        Me.Label4.Text = "del"
        '
        'comboPerA
        '
        Me.comboPerA.FormattingEnabled = True
        Me.comboPerA.Location = New System.Drawing.Point(132, 119)
        Me.comboPerA.Name = "comboPerA"
        Me.comboPerA.Size = New System.Drawing.Size(110, 21)
        Me.comboPerA.TabIndex = 115
        '
        'comboPerZ
        '
        Me.comboPerZ.FormattingEnabled = True
        Me.comboPerZ.Location = New System.Drawing.Point(289, 119)
        Me.comboPerZ.Name = "comboPerZ"
        Me.comboPerZ.Size = New System.Drawing.Size(110, 21)
        Me.comboPerZ.TabIndex = 118
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(268, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 120
        Me.Label8.Tag = "100"
        Me.Label8.Text = "a"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(108, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 119
        Me.Label9.Tag = "101"
        Me.Label9.Text = "de"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(268, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 122
        Me.Label6.Tag = "100"
        Me.Label6.Text = "a"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(108, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 121
        Me.Label7.Tag = "101"
        Me.Label7.Text = "de"
        '
        'lblMonedaZ
        '
        Me.lblMonedaZ.AutoSize = True
        Me.lblMonedaZ.Location = New System.Drawing.Point(375, 183)
        Me.lblMonedaZ.Name = "lblMonedaZ"
        Me.lblMonedaZ.Size = New System.Drawing.Size(13, 13)
        Me.lblMonedaZ.TabIndex = 126
        Me.lblMonedaZ.Text = "€"
        '
        'txtAcumulatZ
        '
        Me.txtAcumulatZ.Location = New System.Drawing.Point(289, 179)
        Me.txtAcumulatZ.Name = "txtAcumulatZ"
        Me.txtAcumulatZ.Size = New System.Drawing.Size(84, 20)
        Me.txtAcumulatZ.TabIndex = 125
        Me.txtAcumulatZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonedaA
        '
        Me.lblMonedaA.AutoSize = True
        Me.lblMonedaA.Location = New System.Drawing.Point(218, 182)
        Me.lblMonedaA.Name = "lblMonedaA"
        Me.lblMonedaA.Size = New System.Drawing.Size(13, 13)
        Me.lblMonedaA.TabIndex = 124
        Me.lblMonedaA.Text = "€"
        '
        'txtAcumulatA
        '
        Me.txtAcumulatA.Location = New System.Drawing.Point(132, 178)
        Me.txtAcumulatA.Name = "txtAcumulatA"
        Me.txtAcumulatA.Size = New System.Drawing.Size(84, 20)
        Me.txtAcumulatA.TabIndex = 123
        Me.txtAcumulatA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpOrdre
        '
        Me.grpOrdre.Controls.Add(Me.chkAgruparNif)
        Me.grpOrdre.Controls.Add(Me.optOrdNif)
        Me.grpOrdre.Controls.Add(Me.optOrdImport)
        Me.grpOrdre.Controls.Add(Me.optOrdDescripció)
        Me.grpOrdre.Controls.Add(Me.optOrdCodi)
        Me.grpOrdre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOrdre.ForeColor = System.Drawing.Color.Navy
        Me.grpOrdre.Location = New System.Drawing.Point(9, 214)
        Me.grpOrdre.Name = "grpOrdre"
        Me.grpOrdre.Size = New System.Drawing.Size(379, 100)
        Me.grpOrdre.TabIndex = 127
        Me.grpOrdre.TabStop = False
        Me.grpOrdre.Tag = "23"
        Me.grpOrdre.Text = "Ordenació :"
        '
        'chkAgruparNif
        '
        Me.chkAgruparNif.AutoSize = True
        Me.chkAgruparNif.ForeColor = System.Drawing.Color.Navy
        Me.chkAgruparNif.Location = New System.Drawing.Point(134, 63)
        Me.chkAgruparNif.Name = "chkAgruparNif"
        Me.chkAgruparNif.Size = New System.Drawing.Size(209, 17)
        Me.chkAgruparNif.TabIndex = 129
        Me.chkAgruparNif.Tag = "1035.011"
        Me.chkAgruparNif.Text = "Agrupar els comptes amb el mateix NIF"
        Me.chkAgruparNif.UseVisualStyleBackColor = True
        '
        'optOrdNif
        '
        Me.optOrdNif.AutoSize = True
        Me.optOrdNif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdNif.Location = New System.Drawing.Point(20, 72)
        Me.optOrdNif.Name = "optOrdNif"
        Me.optOrdNif.Size = New System.Drawing.Size(42, 17)
        Me.optOrdNif.TabIndex = 3
        Me.optOrdNif.TabStop = True
        Me.optOrdNif.Tag = "121"
        Me.optOrdNif.Text = "NIF"
        Me.optOrdNif.UseVisualStyleBackColor = True
        '
        'optOrdImport
        '
        Me.optOrdImport.AutoSize = True
        Me.optOrdImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdImport.Location = New System.Drawing.Point(20, 54)
        Me.optOrdImport.Name = "optOrdImport"
        Me.optOrdImport.Size = New System.Drawing.Size(100, 17)
        Me.optOrdImport.TabIndex = 2
        Me.optOrdImport.TabStop = True
        Me.optOrdImport.Tag = "11.003"
        Me.optOrdImport.Text = "Import acumulat"
        Me.optOrdImport.UseVisualStyleBackColor = True
        '
        'optOrdDescripció
        '
        Me.optOrdDescripció.AutoSize = True
        Me.optOrdDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdDescripció.Location = New System.Drawing.Point(20, 37)
        Me.optOrdDescripció.Name = "optOrdDescripció"
        Me.optOrdDescripció.Size = New System.Drawing.Size(75, 17)
        Me.optOrdDescripció.TabIndex = 1
        Me.optOrdDescripció.TabStop = True
        Me.optOrdDescripció.Tag = "10"
        Me.optOrdDescripció.Text = "Descripció"
        Me.optOrdDescripció.UseVisualStyleBackColor = True
        '
        'optOrdCodi
        '
        Me.optOrdCodi.AutoSize = True
        Me.optOrdCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdCodi.Location = New System.Drawing.Point(20, 19)
        Me.optOrdCodi.Name = "optOrdCodi"
        Me.optOrdCodi.Size = New System.Drawing.Size(46, 17)
        Me.optOrdCodi.TabIndex = 0
        Me.optOrdCodi.TabStop = True
        Me.optOrdCodi.Tag = "22"
        Me.optOrdCodi.Text = "Codi"
        Me.optOrdCodi.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 340)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(484, 22)
        Me.StatusStrip1.TabIndex = 129
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripBarraProgrés
        '
        Me.ToolStripBarraProgrés.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripBarraProgrés.Name = "ToolStripBarraProgrés"
        Me.ToolStripBarraProgrés.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripBarraProgrés.Text = "__________"
        Me.ToolStripBarraProgrés.Visible = False
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'frmResumCliPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 362)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpOrdre)
        Me.Controls.Add(Me.lblMonedaZ)
        Me.Controls.Add(Me.txtAcumulatZ)
        Me.Controls.Add(Me.lblMonedaA)
        Me.Controls.Add(Me.txtAcumulatA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.comboPerZ)
        Me.Controls.Add(Me.comboPerA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.grpTipus)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 400)
        Me.Name = "frmResumCliPro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "1035"
        Me.Text = "Resum per Clients / Proveïdors"
        Me.grpTipus.ResumeLayout(False)
        Me.grpTipus.PerformLayout()
        Me.grpOrdre.ResumeLayout(False)
        Me.grpOrdre.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpTipus As System.Windows.Forms.GroupBox
    Friend WithEvents optPro As System.Windows.Forms.RadioButton
    Friend WithEvents optCli As System.Windows.Forms.RadioButton
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comboPerA As System.Windows.Forms.ComboBox
    Friend WithEvents comboPerZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblMonedaZ As System.Windows.Forms.Label
    Friend WithEvents txtAcumulatZ As System.Windows.Forms.TextBox
    Friend WithEvents lblMonedaA As System.Windows.Forms.Label
    Friend WithEvents txtAcumulatA As System.Windows.Forms.TextBox
    Friend WithEvents grpOrdre As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdNif As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdImport As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdDescripció As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdCodi As System.Windows.Forms.RadioButton
    Friend WithEvents chkAgruparNif As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
End Class
