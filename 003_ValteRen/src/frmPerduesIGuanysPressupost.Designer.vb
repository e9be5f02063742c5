<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerduesIGuanysPressupost
    Inherits System.Windows.Forms.Form

    'Form esrevreix al dispose per netejar la llista de components.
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

    'Requerit per al Din dels Formularis de Windows
    Private components As System.ComponentModel.IContainer

    'NOTA: el procediment que hi ha a continuació és necessari per al Din dels Formularis de Windows
    'Es pot modificar fent servir el Din de formularis de Windows.  
    'No ho modifiqueu fent servir l'editor de codi.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPerduesIGuanysPressupost))
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPressupostZ = New System.Windows.Forms.TextBox()
        Me.txtPressupostA = New System.Windows.Forms.TextBox()
        Me.chkCompta = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDivises = New System.Windows.Forms.CheckBox()
        Me.lblDivises = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSepPag = New System.Windows.Forms.CheckBox()
        Me.dtpZ = New System.Windows.Forms.DateTimePicker()
        Me.dtpA = New System.Windows.Forms.DateTimePicker()
        Me.lblDataZ = New System.Windows.Forms.Label()
        Me.lblDataA = New System.Windows.Forms.Label()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMostraComptesConfiguratsGastos = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMostraComptesConfiguratsIngressos = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnConfiguraComptaVendes = New System.Windows.Forms.Button()
        Me.btnConfiguraCompteCompres = New System.Windows.Forms.Button()
        Me.btnTriaPressupostZ = New System.Windows.Forms.Button()
        Me.btnTriaPressupstA = New System.Windows.Forms.Button()
        Me.btnTriaCentreZ = New System.Windows.Forms.Button()
        Me.btnTriaCentreA = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(252, 318)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 87
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(14, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Tag = "Pressupost Superior{ES}Presupuesto Superior"
        Me.Label6.Text = "Pressupost Superior"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(34, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 85
        Me.Label5.Tag = "Pressupost inferior{ES}Presupuesto Inferior"
        Me.Label5.Text = "Pressupost Inferior"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPressupostZ
        '
        Me.txtPressupostZ.Location = New System.Drawing.Point(144, 136)
        Me.txtPressupostZ.Name = "txtPressupostZ"
        Me.txtPressupostZ.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostZ.TabIndex = 83
        '
        'txtPressupostA
        '
        Me.txtPressupostA.Location = New System.Drawing.Point(144, 113)
        Me.txtPressupostA.Name = "txtPressupostA"
        Me.txtPressupostA.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostA.TabIndex = 81
        '
        'chkCompta
        '
        Me.chkCompta.AutoSize = True
        Me.chkCompta.Location = New System.Drawing.Point(208, 167)
        Me.chkCompta.Name = "chkCompta"
        Me.chkCompta.Size = New System.Drawing.Size(15, 14)
        Me.chkCompta.TabIndex = 80
        Me.chkCompta.Tag = ""
        Me.chkCompta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompta.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(56, 167)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 14)
        Me.Label4.TabIndex = 79
        Me.Label4.Tag = "Agrupar per Centre?{ES}Agrupar por Centro?"
        Me.Label4.Text = "Agrupar per Centre?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(218, 250)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 78
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(68, 249)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 77
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(36, 279)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 75
        Me.Label3.Tag = "3522"
        Me.Label3.Text = "Saltar pàgina a cada Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSepPag
        '
        Me.chkSepPag.AutoSize = True
        Me.chkSepPag.Location = New System.Drawing.Point(218, 279)
        Me.chkSepPag.Name = "chkSepPag"
        Me.chkSepPag.Size = New System.Drawing.Size(15, 14)
        Me.chkSepPag.TabIndex = 76
        Me.chkSepPag.Tag = ""
        Me.chkSepPag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSepPag.UseVisualStyleBackColor = True
        '
        'dtpZ
        '
        Me.dtpZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZ.Location = New System.Drawing.Point(144, 217)
        Me.dtpZ.Name = "dtpZ"
        Me.dtpZ.Size = New System.Drawing.Size(87, 20)
        Me.dtpZ.TabIndex = 74
        '
        'dtpA
        '
        Me.dtpA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpA.Location = New System.Drawing.Point(144, 194)
        Me.dtpA.Name = "dtpA"
        Me.dtpA.Size = New System.Drawing.Size(87, 20)
        Me.dtpA.TabIndex = 72
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(56, 220)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 73
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(56, 197)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 71
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(144, 86)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiZ.TabIndex = 69
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 68
        Me.Label2.Tag = "12.012"
        Me.Label2.Text = "Centre de cost Superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(145, 62)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiA.TabIndex = 66
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 65
        Me.Label1.Tag = "12.011"
        Me.Label1.Text = "Centre de Cost Inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMostraComptesConfiguratsGastos
        '
        Me.txtMostraComptesConfiguratsGastos.Location = New System.Drawing.Point(144, 36)
        Me.txtMostraComptesConfiguratsGastos.Name = "txtMostraComptesConfiguratsGastos"
        Me.txtMostraComptesConfiguratsGastos.Size = New System.Drawing.Size(86, 20)
        Me.txtMostraComptesConfiguratsGastos.TabIndex = 92
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(1, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 17)
        Me.Label7.TabIndex = 91
        Me.Label7.Tag = "Compte de Gastos{ES}Cuenta de Gastos"
        Me.Label7.Text = "Compte de Gastos"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMostraComptesConfiguratsIngressos
        '
        Me.txtMostraComptesConfiguratsIngressos.Location = New System.Drawing.Point(144, 12)
        Me.txtMostraComptesConfiguratsIngressos.Name = "txtMostraComptesConfiguratsIngressos"
        Me.txtMostraComptesConfiguratsIngressos.Size = New System.Drawing.Size(86, 20)
        Me.txtMostraComptesConfiguratsIngressos.TabIndex = 89
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(9, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 17)
        Me.Label8.TabIndex = 88
        Me.Label8.Tag = "Compte d'Ingressos{ES}Cuenta de Ingresos"
        Me.Label8.Text = "Compte d'Ingressos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnConfiguraComptaVendes
        '
        Me.btnConfiguraComptaVendes.AutoSize = True
        Me.btnConfiguraComptaVendes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConfiguraComptaVendes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguraComptaVendes.Image = My.Resources.Resources.gear1
        Me.btnConfiguraComptaVendes.Location = New System.Drawing.Point(233, 34)
        Me.btnConfiguraComptaVendes.Name = "btnConfiguraComptaVendes"
        Me.btnConfiguraComptaVendes.Size = New System.Drawing.Size(24, 24)
        Me.btnConfiguraComptaVendes.TabIndex = 93
        Me.btnConfiguraComptaVendes.UseVisualStyleBackColor = True
        '
        'btnConfiguraCompteCompres
        '
        Me.btnConfiguraCompteCompres.AutoSize = True
        Me.btnConfiguraCompteCompres.BackColor = System.Drawing.Color.Black
        Me.btnConfiguraCompteCompres.BackgroundImage = My.Resources.Resources.gear1
        Me.btnConfiguraCompteCompres.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnConfiguraCompteCompres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguraCompteCompres.ForeColor = System.Drawing.Color.Black
        Me.btnConfiguraCompteCompres.Location = New System.Drawing.Point(233, 11)
        Me.btnConfiguraCompteCompres.Name = "btnConfiguraCompteCompres"
        Me.btnConfiguraCompteCompres.Size = New System.Drawing.Size(24, 24)
        Me.btnConfiguraCompteCompres.TabIndex = 90
        Me.btnConfiguraCompteCompres.UseVisualStyleBackColor = False
        '
        'btnTriaPressupostZ
        '
        Me.btnTriaPressupostZ.AutoSize = True
        Me.btnTriaPressupostZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupostZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupostZ.Image = CType(resources.GetObject("btnTriaPressupostZ.Image"), System.Drawing.Image)
        Me.btnTriaPressupostZ.Location = New System.Drawing.Point(233, 134)
        Me.btnTriaPressupostZ.Name = "btnTriaPressupostZ"
        Me.btnTriaPressupostZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupostZ.TabIndex = 84
        Me.btnTriaPressupostZ.UseVisualStyleBackColor = True
        '
        'btnTriaPressupstA
        '
        Me.btnTriaPressupstA.AutoSize = True
        Me.btnTriaPressupstA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupstA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupstA.Image = CType(resources.GetObject("btnTriaPressupstA.Image"), System.Drawing.Image)
        Me.btnTriaPressupstA.Location = New System.Drawing.Point(233, 110)
        Me.btnTriaPressupstA.Name = "btnTriaPressupstA"
        Me.btnTriaPressupstA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupstA.TabIndex = 82
        Me.btnTriaPressupstA.UseVisualStyleBackColor = True
        '
        'btnTriaCentreZ
        '
        Me.btnTriaCentreZ.AutoSize = True
        Me.btnTriaCentreZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreZ.Image = CType(resources.GetObject("btnTriaCentreZ.Image"), System.Drawing.Image)
        Me.btnTriaCentreZ.Location = New System.Drawing.Point(233, 86)
        Me.btnTriaCentreZ.Name = "btnTriaCentreZ"
        Me.btnTriaCentreZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreZ.TabIndex = 70
        Me.btnTriaCentreZ.UseVisualStyleBackColor = True
        '
        'btnTriaCentreA
        '
        Me.btnTriaCentreA.AutoSize = True
        Me.btnTriaCentreA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreA.Image = CType(resources.GetObject("btnTriaCentreA.Image"), System.Drawing.Image)
        Me.btnTriaCentreA.Location = New System.Drawing.Point(233, 60)
        Me.btnTriaCentreA.Name = "btnTriaCentreA"
        Me.btnTriaCentreA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreA.TabIndex = 67
        Me.btnTriaCentreA.UseVisualStyleBackColor = True
        '
        'frmPerduesIGuanysPressupost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 364)
        Me.Controls.Add(Me.btnConfiguraComptaVendes)
        Me.Controls.Add(Me.btnConfiguraCompteCompres)
        Me.Controls.Add(Me.txtMostraComptesConfiguratsGastos)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtMostraComptesConfiguratsIngressos)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTriaPressupostZ)
        Me.Controls.Add(Me.btnTriaPressupstA)
        Me.Controls.Add(Me.txtPressupostZ)
        Me.Controls.Add(Me.txtPressupostA)
        Me.Controls.Add(Me.chkCompta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkDivises)
        Me.Controls.Add(Me.lblDivises)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSepPag)
        Me.Controls.Add(Me.btnTriaCentreZ)
        Me.Controls.Add(Me.btnTriaCentreA)
        Me.Controls.Add(Me.dtpZ)
        Me.Controls.Add(Me.dtpA)
        Me.Controls.Add(Me.lblDataZ)
        Me.Controls.Add(Me.lblDataA)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 403)
        Me.Name = "frmPerduesIGuanysPressupost"
        Me.Text = "frmPerduesIGuanysPressupost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnTriaPressupostZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaPressupstA As System.Windows.Forms.Button
    Friend WithEvents txtPressupostZ As System.Windows.Forms.TextBox
    Friend WithEvents txtPressupostA As System.Windows.Forms.TextBox
    Friend WithEvents chkCompta As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkDivises As System.Windows.Forms.CheckBox
    Friend WithEvents lblDivises As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSepPag As System.Windows.Forms.CheckBox
    Friend WithEvents btnTriaCentreZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCentreA As System.Windows.Forms.Button
    Friend WithEvents dtpZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConfiguraComptaVendes As System.Windows.Forms.Button
    Friend WithEvents btnConfiguraCompteCompres As System.Windows.Forms.Button
    Friend WithEvents txtMostraComptesConfiguratsGastos As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtMostraComptesConfiguratsIngressos As TextBox
    Friend WithEvents Label8 As Label
End Class
