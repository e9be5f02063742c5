<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractesPartida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtractesPartida))
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPartidaZ = New System.Windows.Forms.TextBox()
        Me.txtPartidaA = New System.Windows.Forms.TextBox()
        Me.chkDivises = New System.Windows.Forms.CheckBox()
        Me.lblDivises = New System.Windows.Forms.Label()
        Me.btnTriaPartidaZ = New System.Windows.Forms.Button()
        Me.btnTriaPartidaA = New System.Windows.Forms.Button()
        Me.dtpZ = New System.Windows.Forms.DateTimePicker()
        Me.dtpA = New System.Windows.Forms.DateTimePicker()
        Me.lblDataZ = New System.Windows.Forms.Label()
        Me.lblDataA = New System.Windows.Forms.Label()
        Me.chkPressupost = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnTriaPressupostZ = New System.Windows.Forms.Button()
        Me.btnTriaPressupstA = New System.Windows.Forms.Button()
        Me.txtPressupostZ = New System.Windows.Forms.TextBox()
        Me.txtPressupostA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSepPag = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(247, 250)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 81
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 13)
        Me.Label6.TabIndex = 80
        Me.Label6.Tag = "Partida Superior"
        Me.Label6.Text = "Partida Superior"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(37, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 79
        Me.Label5.Tag = "Partida Inferior"
        Me.Label5.Text = "Partida Inferior"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPartidaZ
        '
        Me.txtPartidaZ.Location = New System.Drawing.Point(143, 90)
        Me.txtPartidaZ.Name = "txtPartidaZ"
        Me.txtPartidaZ.Size = New System.Drawing.Size(86, 20)
        Me.txtPartidaZ.TabIndex = 77
        '
        'txtPartidaA
        '
        Me.txtPartidaA.Location = New System.Drawing.Point(143, 66)
        Me.txtPartidaA.Name = "txtPartidaA"
        Me.txtPartidaA.Size = New System.Drawing.Size(86, 20)
        Me.txtPartidaA.TabIndex = 75
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(233, 199)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 72
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(83, 198)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 71
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaPartidaZ
        '
        Me.btnTriaPartidaZ.AutoSize = True
        Me.btnTriaPartidaZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartidaZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartidaZ.Image = CType(resources.GetObject("btnTriaPartidaZ.Image"), System.Drawing.Image)
        Me.btnTriaPartidaZ.Location = New System.Drawing.Point(232, 88)
        Me.btnTriaPartidaZ.Name = "btnTriaPartidaZ"
        Me.btnTriaPartidaZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartidaZ.TabIndex = 78
        Me.btnTriaPartidaZ.UseVisualStyleBackColor = True
        '
        'btnTriaPartidaA
        '
        Me.btnTriaPartidaA.AutoSize = True
        Me.btnTriaPartidaA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPartidaA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPartidaA.Image = CType(resources.GetObject("btnTriaPartidaA.Image"), System.Drawing.Image)
        Me.btnTriaPartidaA.Location = New System.Drawing.Point(232, 65)
        Me.btnTriaPartidaA.Name = "btnTriaPartidaA"
        Me.btnTriaPartidaA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPartidaA.TabIndex = 76
        Me.btnTriaPartidaA.UseVisualStyleBackColor = True
        '
        'dtpZ
        '
        Me.dtpZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZ.Location = New System.Drawing.Point(142, 169)
        Me.dtpZ.Name = "dtpZ"
        Me.dtpZ.Size = New System.Drawing.Size(87, 20)
        Me.dtpZ.TabIndex = 85
        '
        'dtpA
        '
        Me.dtpA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpA.Location = New System.Drawing.Point(142, 146)
        Me.dtpA.Name = "dtpA"
        Me.dtpA.Size = New System.Drawing.Size(87, 20)
        Me.dtpA.TabIndex = 83
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(54, 172)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 84
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(54, 149)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 82
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPressupost
        '
        Me.chkPressupost.AutoSize = True
        Me.chkPressupost.Location = New System.Drawing.Point(235, 120)
        Me.chkPressupost.Name = "chkPressupost"
        Me.chkPressupost.Size = New System.Drawing.Size(15, 14)
        Me.chkPressupost.TabIndex = 87
        Me.chkPressupost.Tag = ""
        Me.chkPressupost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPressupost.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(83, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 14)
        Me.Label4.TabIndex = 86
        Me.Label4.Tag = "Agrupar per Pressupost?{ES}Agrupar por Presupuesto?"
        Me.Label4.Text = "Agrupar per Pressupost?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 93
        Me.Label1.Tag = "Pressupost Superior{ES}Presupuesto Superior"
        Me.Label1.Text = "Pressupost Superior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(37, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 92
        Me.Label2.Tag = "Pressupost inferior{ES}Presupuesto Inferior"
        Me.Label2.Text = "Pressupost Inferior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaPressupostZ
        '
        Me.btnTriaPressupostZ.AutoSize = True
        Me.btnTriaPressupostZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupostZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupostZ.Image = CType(resources.GetObject("btnTriaPressupostZ.Image"), System.Drawing.Image)
        Me.btnTriaPressupostZ.Location = New System.Drawing.Point(232, 38)
        Me.btnTriaPressupostZ.Name = "btnTriaPressupostZ"
        Me.btnTriaPressupostZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupostZ.TabIndex = 91
        Me.btnTriaPressupostZ.UseVisualStyleBackColor = True
        '
        'btnTriaPressupstA
        '
        Me.btnTriaPressupstA.AutoSize = True
        Me.btnTriaPressupstA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupstA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupstA.Image = CType(resources.GetObject("btnTriaPressupstA.Image"), System.Drawing.Image)
        Me.btnTriaPressupstA.Location = New System.Drawing.Point(232, 15)
        Me.btnTriaPressupstA.Name = "btnTriaPressupstA"
        Me.btnTriaPressupstA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupstA.TabIndex = 89
        Me.btnTriaPressupstA.UseVisualStyleBackColor = True
        '
        'txtPressupostZ
        '
        Me.txtPressupostZ.Location = New System.Drawing.Point(143, 40)
        Me.txtPressupostZ.Name = "txtPressupostZ"
        Me.txtPressupostZ.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostZ.TabIndex = 90
        '
        'txtPressupostA
        '
        Me.txtPressupostA.Location = New System.Drawing.Point(143, 16)
        Me.txtPressupostA.Name = "txtPressupostA"
        Me.txtPressupostA.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostA.TabIndex = 88
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(51, 226)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 94
        Me.Label3.Tag = "3522"
        Me.Label3.Text = "Saltar pàgina a cada Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSepPag
        '
        Me.chkSepPag.AutoSize = True
        Me.chkSepPag.Location = New System.Drawing.Point(233, 226)
        Me.chkSepPag.Name = "chkSepPag"
        Me.chkSepPag.Size = New System.Drawing.Size(15, 14)
        Me.chkSepPag.TabIndex = 95
        Me.chkSepPag.Tag = ""
        Me.chkSepPag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSepPag.UseVisualStyleBackColor = True
        '
        'frmExtractesPartida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 293)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSepPag)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTriaPressupostZ)
        Me.Controls.Add(Me.btnTriaPressupstA)
        Me.Controls.Add(Me.txtPressupostZ)
        Me.Controls.Add(Me.txtPressupostA)
        Me.Controls.Add(Me.chkPressupost)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpZ)
        Me.Controls.Add(Me.dtpA)
        Me.Controls.Add(Me.lblDataZ)
        Me.Controls.Add(Me.lblDataA)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTriaPartidaZ)
        Me.Controls.Add(Me.btnTriaPartidaA)
        Me.Controls.Add(Me.txtPartidaZ)
        Me.Controls.Add(Me.txtPartidaA)
        Me.Controls.Add(Me.chkDivises)
        Me.Controls.Add(Me.lblDivises)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 332)
        Me.Name = "frmExtractesPartida"
        Me.Text = "frmExtractesPartida"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnTriaPartidaZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaPartidaA As System.Windows.Forms.Button
    Friend WithEvents txtPartidaZ As System.Windows.Forms.TextBox
    Friend WithEvents txtPartidaA As System.Windows.Forms.TextBox
    Friend WithEvents chkDivises As System.Windows.Forms.CheckBox
    Friend WithEvents lblDivises As System.Windows.Forms.Label
    Friend WithEvents dtpZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents chkPressupost As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTriaPressupostZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaPressupstA As System.Windows.Forms.Button
    Friend WithEvents txtPressupostZ As System.Windows.Forms.TextBox
    Friend WithEvents txtPressupostA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSepPag As System.Windows.Forms.CheckBox
End Class
