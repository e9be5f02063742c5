<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractesPressupostCentres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtractesPressupostCentres))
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
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.btnTriaPressupostZ = New System.Windows.Forms.Button()
        Me.btnTriaPressupstA = New System.Windows.Forms.Button()
        Me.btnTriaCentreZ = New System.Windows.Forms.Button()
        Me.btnTriaCentreA = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 13)
        Me.Label6.TabIndex = 63
        Me.Label6.Tag = "Pressupost Superior{ES}Presupuesto Superior"
        Me.Label6.Text = "Pressupost Superior"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(34, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Tag = "Pressupost inferior{ES}Presupuesto Inferior"
        Me.Label5.Text = "Pressupost Inferior"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPressupostZ
        '
        Me.txtPressupostZ.Location = New System.Drawing.Point(140, 86)
        Me.txtPressupostZ.Name = "txtPressupostZ"
        Me.txtPressupostZ.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostZ.TabIndex = 60
        '
        'txtPressupostA
        '
        Me.txtPressupostA.Location = New System.Drawing.Point(140, 62)
        Me.txtPressupostA.Name = "txtPressupostA"
        Me.txtPressupostA.Size = New System.Drawing.Size(86, 20)
        Me.txtPressupostA.TabIndex = 58
        '
        'chkCompta
        '
        Me.chkCompta.AutoSize = True
        Me.chkCompta.Location = New System.Drawing.Point(203, 113)
        Me.chkCompta.Name = "chkCompta"
        Me.chkCompta.Size = New System.Drawing.Size(15, 14)
        Me.chkCompta.TabIndex = 57
        Me.chkCompta.Tag = ""
        Me.chkCompta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompta.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(51, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 14)
        Me.Label4.TabIndex = 56
        Me.Label4.Tag = "Agrupar per Centre?{ES}Agrupar por Centro?"
        Me.Label4.Text = "Agrupar per Centre?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(213, 196)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 55
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(63, 195)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 54
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(31, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 52
        Me.Label3.Tag = "3522"
        Me.Label3.Text = "Saltar pàgina a cada Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSepPag
        '
        Me.chkSepPag.AutoSize = True
        Me.chkSepPag.Location = New System.Drawing.Point(213, 225)
        Me.chkSepPag.Name = "chkSepPag"
        Me.chkSepPag.Size = New System.Drawing.Size(15, 14)
        Me.chkSepPag.TabIndex = 53
        Me.chkSepPag.Tag = ""
        Me.chkSepPag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSepPag.UseVisualStyleBackColor = True
        '
        'dtpZ
        '
        Me.dtpZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZ.Location = New System.Drawing.Point(139, 163)
        Me.dtpZ.Name = "dtpZ"
        Me.dtpZ.Size = New System.Drawing.Size(87, 20)
        Me.dtpZ.TabIndex = 51
        '
        'dtpA
        '
        Me.dtpA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpA.Location = New System.Drawing.Point(139, 140)
        Me.dtpA.Name = "dtpA"
        Me.dtpA.Size = New System.Drawing.Size(87, 20)
        Me.dtpA.TabIndex = 49
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(51, 166)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 50
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(51, 143)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 48
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(140, 36)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiZ.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 45
        Me.Label2.Tag = "12.012"
        Me.Label2.Text = "Centre de cost Superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(140, 12)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiA.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Tag = "12.011"
        Me.Label1.Text = "Centre de Cost Inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(247, 264)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 64
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'btnTriaPressupostZ
        '
        Me.btnTriaPressupostZ.AutoSize = True
        Me.btnTriaPressupostZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupostZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupostZ.Image = CType(resources.GetObject("btnTriaPressupostZ.Image"), System.Drawing.Image)
        Me.btnTriaPressupostZ.Location = New System.Drawing.Point(229, 84)
        Me.btnTriaPressupostZ.Name = "btnTriaPressupostZ"
        Me.btnTriaPressupostZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupostZ.TabIndex = 61
        Me.btnTriaPressupostZ.UseVisualStyleBackColor = True
        '
        'btnTriaPressupstA
        '
        Me.btnTriaPressupstA.AutoSize = True
        Me.btnTriaPressupstA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaPressupstA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaPressupstA.Image = CType(resources.GetObject("btnTriaPressupstA.Image"), System.Drawing.Image)
        Me.btnTriaPressupstA.Location = New System.Drawing.Point(229, 61)
        Me.btnTriaPressupstA.Name = "btnTriaPressupstA"
        Me.btnTriaPressupstA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaPressupstA.TabIndex = 59
        Me.btnTriaPressupstA.UseVisualStyleBackColor = True
        '
        'btnTriaCentreZ
        '
        Me.btnTriaCentreZ.AutoSize = True
        Me.btnTriaCentreZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreZ.Image = CType(resources.GetObject("btnTriaCentreZ.Image"), System.Drawing.Image)
        Me.btnTriaCentreZ.Location = New System.Drawing.Point(229, 34)
        Me.btnTriaCentreZ.Name = "btnTriaCentreZ"
        Me.btnTriaCentreZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreZ.TabIndex = 47
        Me.btnTriaCentreZ.UseVisualStyleBackColor = True
        '
        'btnTriaCentreA
        '
        Me.btnTriaCentreA.AutoSize = True
        Me.btnTriaCentreA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreA.Image = CType(resources.GetObject("btnTriaCentreA.Image"), System.Drawing.Image)
        Me.btnTriaCentreA.Location = New System.Drawing.Point(229, 11)
        Me.btnTriaCentreA.Name = "btnTriaCentreA"
        Me.btnTriaCentreA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreA.TabIndex = 44
        Me.btnTriaCentreA.UseVisualStyleBackColor = True
        '
        'frmExtractesPressupostCentres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 307)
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
        Me.MinimumSize = New System.Drawing.Size(350, 346)
        Me.Name = "frmExtractesPressupostCentres"
        Me.Text = "frmExtractesPressupostCentres"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
End Class
