<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtractesDeCentreLlistat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtractesDeCentreLlistat))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSepPag = New System.Windows.Forms.CheckBox()
        Me.btnTriaCentreZ = New System.Windows.Forms.Button()
        Me.btnTriaCentreA = New System.Windows.Forms.Button()
        Me.dtpZ = New System.Windows.Forms.DateTimePicker()
        Me.dtpA = New System.Windows.Forms.DateTimePicker()
        Me.lblDataZ = New System.Windows.Forms.Label()
        Me.lblDataA = New System.Windows.Forms.Label()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkDivises = New System.Windows.Forms.CheckBox()
        Me.lblDivises = New System.Windows.Forms.Label()
        Me.chkCompta = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(52, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 14)
        Me.Label3.TabIndex = 29
        Me.Label3.Tag = "3522"
        Me.Label3.Text = "Saltar pàgina a cada Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkSepPag
        '
        Me.chkSepPag.AutoSize = True
        Me.chkSepPag.Location = New System.Drawing.Point(234, 184)
        Me.chkSepPag.Name = "chkSepPag"
        Me.chkSepPag.Size = New System.Drawing.Size(15, 14)
        Me.chkSepPag.TabIndex = 30
        Me.chkSepPag.Tag = ""
        Me.chkSepPag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSepPag.UseVisualStyleBackColor = True
        '
        'btnTriaCentreZ
        '
        Me.btnTriaCentreZ.AutoSize = True
        Me.btnTriaCentreZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreZ.Image = CType(resources.GetObject("btnTriaCentreZ.Image"), System.Drawing.Image)
        Me.btnTriaCentreZ.Location = New System.Drawing.Point(233, 33)
        Me.btnTriaCentreZ.Name = "btnTriaCentreZ"
        Me.btnTriaCentreZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreZ.TabIndex = 24
        Me.btnTriaCentreZ.UseVisualStyleBackColor = True
        '
        'btnTriaCentreA
        '
        Me.btnTriaCentreA.AutoSize = True
        Me.btnTriaCentreA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreA.Image = CType(resources.GetObject("btnTriaCentreA.Image"), System.Drawing.Image)
        Me.btnTriaCentreA.Location = New System.Drawing.Point(233, 10)
        Me.btnTriaCentreA.Name = "btnTriaCentreA"
        Me.btnTriaCentreA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreA.TabIndex = 21
        Me.btnTriaCentreA.UseVisualStyleBackColor = True
        '
        'dtpZ
        '
        Me.dtpZ.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZ.Location = New System.Drawing.Point(160, 122)
        Me.dtpZ.Name = "dtpZ"
        Me.dtpZ.Size = New System.Drawing.Size(87, 20)
        Me.dtpZ.TabIndex = 28
        '
        'dtpA
        '
        Me.dtpA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpA.Location = New System.Drawing.Point(160, 99)
        Me.dtpA.Name = "dtpA"
        Me.dtpA.Size = New System.Drawing.Size(87, 20)
        Me.dtpA.TabIndex = 26
        '
        'lblDataZ
        '
        Me.lblDataZ.Location = New System.Drawing.Point(72, 125)
        Me.lblDataZ.Name = "lblDataZ"
        Me.lblDataZ.Size = New System.Drawing.Size(86, 13)
        Me.lblDataZ.TabIndex = 27
        Me.lblDataZ.Tag = "8.012"
        Me.lblDataZ.Text = "data final"
        Me.lblDataZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataA
        '
        Me.lblDataA.Location = New System.Drawing.Point(72, 102)
        Me.lblDataA.Name = "lblDataA"
        Me.lblDataA.Size = New System.Drawing.Size(86, 13)
        Me.lblDataA.TabIndex = 25
        Me.lblDataA.Tag = "8.011"
        Me.lblDataA.Text = "data inicial"
        Me.lblDataA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(247, 228)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 31
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(144, 35)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiZ.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Tag = "12.012"
        Me.Label2.Text = "Centre de cost superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(144, 11)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(86, 20)
        Me.txtCodiA.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(13, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Tag = "12.011"
        Me.Label1.Text = "Centre de Cost inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDivises
        '
        Me.chkDivises.AutoSize = True
        Me.chkDivises.Checked = True
        Me.chkDivises.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDivises.Location = New System.Drawing.Point(234, 155)
        Me.chkDivises.Name = "chkDivises"
        Me.chkDivises.Size = New System.Drawing.Size(15, 14)
        Me.chkDivises.TabIndex = 33
        Me.chkDivises.Tag = ""
        Me.chkDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivises.UseVisualStyleBackColor = True
        '
        'lblDivises
        '
        Me.lblDivises.Location = New System.Drawing.Point(84, 154)
        Me.lblDivises.Name = "lblDivises"
        Me.lblDivises.Size = New System.Drawing.Size(146, 14)
        Me.lblDivises.TabIndex = 32
        Me.lblDivises.Tag = "1320.05"
        Me.lblDivises.Text = "Llistar imports en divises"
        Me.lblDivises.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCompta
        '
        Me.chkCompta.AutoSize = True
        Me.chkCompta.Location = New System.Drawing.Point(224, 72)
        Me.chkCompta.Name = "chkCompta"
        Me.chkCompta.Size = New System.Drawing.Size(15, 14)
        Me.chkCompta.TabIndex = 35
        Me.chkCompta.Tag = ""
        Me.chkCompta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompta.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 14)
        Me.Label4.TabIndex = 34
        Me.Label4.Tag = "Agrupar per compta?{ES}Agrupar por cuenta?"
        Me.Label4.Text = "Agrupar per compta?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmExtractesDeCentreLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 271)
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
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 310)
        Me.Name = "frmExtractesDeCentreLlistat"
        Me.Tag = "1031.5"
        Me.Text = "Extracte de moviments per Centre de Cost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSepPag As System.Windows.Forms.CheckBox
    Friend WithEvents btnTriaCentreZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCentreA As System.Windows.Forms.Button
    Friend WithEvents dtpZ As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDataZ As System.Windows.Forms.Label
    Friend WithEvents lblDataA As System.Windows.Forms.Label
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDivises As System.Windows.Forms.CheckBox
    Friend WithEvents lblDivises As System.Windows.Forms.Label
    Friend WithEvents chkCompta As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
