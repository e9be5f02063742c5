<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractesDeCompteLlistat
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

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtractesDeCompteLlistat))
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.txtCodiZ = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCodiA = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpZ = New System.Windows.Forms.DateTimePicker
        Me.dtpA = New System.Windows.Forms.DateTimePicker
        Me.lblDataZ = New System.Windows.Forms.Label
        Me.lblDataA = New System.Windows.Forms.Label
        Me.dtpImpressió = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnTriaCompteA = New System.Windows.Forms.Button
        Me.btnTriaCompteZ = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkSepPag = New System.Windows.Forms.CheckBox
        Me.chkDivises = New System.Windows.Forms.CheckBox
        Me.lblDivises = New System.Windows.Forms.Label
        Me.lblCentresDeCost = New System.Windows.Forms.Label
        Me.chkCentresDeCost = New System.Windows.Forms.CheckBox
        Me.chkSumesAnteriors = New System.Windows.Forms.CheckBox
        Me.lblSumesAnteriors = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(217, 219)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 18
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(122, 35)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiZ.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(23, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Tag = "9.012"
        Me.Label2.Text = "compte superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(122, 11)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(63, 20)
        Me.txtCodiA.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(23, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "9.011"
        Me.Label1.Text = "compte inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpZ
        '
        Me.dtpZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZ.Location = New System.Drawing.Point(122, 95)
        Me.dtpZ.Name = "dtpZ"
        Me.dtpZ.Size = New System.Drawing.Size(87, 20)
        Me.dtpZ.TabIndex = 9
        '
        'dtpA
        '
        Me.dtpA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpA.Location = New System.Drawing.Point(122, 72)
        Me.dtpA.Name = "dtpA"
        Me.dtpA.Size = New System.Drawing.Size(87, 20)
        Me.dtpA.TabIndex = 7
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(34, 98)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 8
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(34, 75)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 6
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpImpressió
        '
        Me.dtpImpressió.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpImpressió.Location = New System.Drawing.Point(122, 217)
        Me.dtpImpressió.Name = "dtpImpressió"
        Me.dtpImpressió.Size = New System.Drawing.Size(87, 20)
        Me.dtpImpressió.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(4, 220)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(187, 10)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 2
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(187, 33)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 5
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 14
        Me.Label3.Tag = "3522"
        Me.Label3.Text = "Saltar pàgina a cada Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSepPag
        '
        Me.chkSepPag.AutoSize = True
        Me.chkSepPag.Location = New System.Drawing.Point(189, 190)
        Me.chkSepPag.Name = "chkSepPag"
        Me.chkSepPag.Size = New System.Drawing.Size(15, 14)
        Me.chkSepPag.TabIndex = 15
        Me.chkSepPag.Tag = ""
        Me.chkSepPag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSepPag.UseVisualStyleBackColor = True
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(189, 151)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 13
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(39, 150)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 12
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCentresDeCost
        '
        Me.lblCentresDeCost.Location = New System.Drawing.Point(39, 131)
        Me.lblCentresDeCost.Name = "lblCentresDeCost"
        Me.lblCentresDeCost.Size = New System.Drawing.Size(146, 14)
        Me.lblCentresDeCost.TabIndex = 10
        Me.lblCentresDeCost.Tag = "1320.04"
        Me.lblCentresDeCost.Text = "Llistar Centres de Cost"
        Me.lblCentresDeCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkCentresDeCost
        '
        Me.chkCentresDeCost.AutoSize = True
        Me.chkCentresDeCost.Checked = True
        Me.chkCentresDeCost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCentresDeCost.Location = New System.Drawing.Point(189, 131)
        Me.chkCentresDeCost.Name = "chkCentresDeCost"
        Me.chkCentresDeCost.Size = New System.Drawing.Size(15, 14)
        Me.chkCentresDeCost.TabIndex = 11
        Me.chkCentresDeCost.Tag = ""
        Me.chkCentresDeCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentresDeCost.UseVisualStyleBackColor = True
        '
        'chkSumesAnteriors
        '
        Me.chkSumesAnteriors.AutoSize = True
        Me.chkSumesAnteriors.Checked = True
        Me.chkSumesAnteriors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSumesAnteriors.Location = New System.Drawing.Point(189, 171)
        Me.chkSumesAnteriors.Name = "chkSumesAnteriors"
        Me.chkSumesAnteriors.Size = New System.Drawing.Size(15, 14)
        Me.chkSumesAnteriors.TabIndex = 20
        Me.chkSumesAnteriors.Tag = ""
        Me.chkSumesAnteriors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSumesAnteriors.UseVisualStyleBackColor = True
        '
        'lblSumesAnteriors
        '
        Me.lblSumesAnteriors.Location = New System.Drawing.Point(39, 170)
        Me.lblSumesAnteriors.Name = "lblSumesAnteriors"
        Me.lblSumesAnteriors.Size = New System.Drawing.Size(146, 14)
        Me.lblSumesAnteriors.TabIndex = 19
        Me.lblSumesAnteriors.Tag = "1320.08"
        Me.lblSumesAnteriors.Text = "Llistar sumes anteriors"
        Me.lblSumesAnteriors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmExtractesDeCompteLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 261)
        Me.Controls.Add(Me.chkSumesAnteriors)
        Me.Controls.Add(Me.lblSumesAnteriors)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkSepPag)
        Me.Controls.Add(Me.chkDivises)
        Me.Controls.Add(Me.lblDivises)
        Me.Controls.Add(Me.lblCentresDeCost)
        Me.Controls.Add(Me.chkCentresDeCost)
        Me.Controls.Add(Me.btnTriaCompteZ)
        Me.Controls.Add(Me.btnTriaCompteA)
        Me.Controls.Add(Me.dtpImpressió)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.dtpZ)
        Me.Controls.Add(Me.dtpA)
        Me.Controls.Add(Me.lblDataZ)
        Me.Controls.Add(Me.lblDataA)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(320, 300)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 300)
        Me.Name = "frmExtractesDeCompteLlistat"
        Me.Tag = "3520"
        Me.Text = "Llistat d'Extractes de Compte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents dtpImpressió As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSepPag As System.Windows.Forms.CheckBox
    Friend WithEvents chkDivises As System.Windows.Forms.CheckBox
    Friend WithEvents lblDivises As System.Windows.Forms.Label
    Friend WithEvents lblCentresDeCost As System.Windows.Forms.Label
    Friend WithEvents chkCentresDeCost As System.Windows.Forms.CheckBox
    Friend WithEvents chkSumesAnteriors As System.Windows.Forms.CheckBox
    Friend WithEvents lblSumesAnteriors As System.Windows.Forms.Label
End Class
