<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostosResumGeneralExplotació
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCostosResumGeneralExplotació))
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.chkVerificació = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkInactius = New System.Windows.Forms.CheckBox()
        Me.lblPeríode = New System.Windows.Forms.Label()
        Me.ListPeríodes = New System.Windows.Forms.ListBox()
        Me.txtCodiZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodiA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnTriaCentreZ = New System.Windows.Forms.Button()
        Me.btnTriaCentreA = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(350, 227)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 116
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'chkVerificació
        '
        Me.chkVerificació.AutoSize = True
        Me.chkVerificació.Checked = True
        Me.chkVerificació.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVerificació.Location = New System.Drawing.Point(201, 139)
        Me.chkVerificació.Name = "chkVerificació"
        Me.chkVerificació.Size = New System.Drawing.Size(15, 14)
        Me.chkVerificació.TabIndex = 115
        Me.chkVerificació.Tag = ""
        Me.chkVerificació.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVerificació.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 138)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(195, 14)
        Me.Label14.TabIndex = 114
        Me.Label14.Tag = "3200.001"
        Me.Label14.Text = "Verificar valors del pla de comptes"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(78, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 14)
        Me.Label7.TabIndex = 113
        Me.Label7.Tag = "3400.401"
        Me.Label7.Text = "Llistar comptes inactius"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkInactius
        '
        Me.chkInactius.AutoSize = True
        Me.chkInactius.Location = New System.Drawing.Point(201, 106)
        Me.chkInactius.Name = "chkInactius"
        Me.chkInactius.Size = New System.Drawing.Size(15, 14)
        Me.chkInactius.TabIndex = 112
        Me.chkInactius.Tag = ""
        Me.chkInactius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInactius.UseVisualStyleBackColor = True
        '
        'lblPeríode
        '
        Me.lblPeríode.AutoSize = True
        Me.lblPeríode.Location = New System.Drawing.Point(225, 9)
        Me.lblPeríode.Name = "lblPeríode"
        Me.lblPeríode.Size = New System.Drawing.Size(45, 13)
        Me.lblPeríode.TabIndex = 111
        Me.lblPeríode.Tag = "36.001"
        Me.lblPeríode.Text = "Període"
        '
        'ListPeríodes
        '
        Me.ListPeríodes.FormattingEnabled = True
        Me.ListPeríodes.Location = New System.Drawing.Point(276, 9)
        Me.ListPeríodes.Name = "ListPeríodes"
        Me.ListPeríodes.Size = New System.Drawing.Size(160, 212)
        Me.ListPeríodes.TabIndex = 110
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(153, 66)
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(80, 20)
        Me.txtCodiZ.TabIndex = 109
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(22, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 108
        Me.Label2.Tag = "12.012"
        Me.Label2.Text = "Centre de Cost Superior"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(153, 44)
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(80, 20)
        Me.txtCodiA.TabIndex = 107
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 106
        Me.Label1.Tag = "12.011"
        Me.Label1.Text = "Centre de Cost Inferior"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PowderBlue
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(3, 239)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(303, 19)
        Me.lblProcésEnCurs.TabIndex = 117
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTriaCentreZ
        '
        Me.btnTriaCentreZ.AutoSize = True
        Me.btnTriaCentreZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreZ.Image = CType(resources.GetObject("btnTriaCentreZ.Image"), System.Drawing.Image)
        Me.btnTriaCentreZ.Location = New System.Drawing.Point(237, 64)
        Me.btnTriaCentreZ.Name = "btnTriaCentreZ"
        Me.btnTriaCentreZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreZ.TabIndex = 119
        Me.btnTriaCentreZ.UseVisualStyleBackColor = True
        '
        'btnTriaCentreA
        '
        Me.btnTriaCentreA.AutoSize = True
        Me.btnTriaCentreA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentreA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentreA.Image = CType(resources.GetObject("btnTriaCentreA.Image"), System.Drawing.Image)
        Me.btnTriaCentreA.Location = New System.Drawing.Point(237, 42)
        Me.btnTriaCentreA.Name = "btnTriaCentreA"
        Me.btnTriaCentreA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentreA.TabIndex = 118
        Me.btnTriaCentreA.UseVisualStyleBackColor = True
        '
        'frmCostosResumGeneralExplotació
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(437, 263)
        Me.Controls.Add(Me.btnTriaCentreZ)
        Me.Controls.Add(Me.btnTriaCentreA)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.chkVerificació)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkInactius)
        Me.Controls.Add(Me.lblPeríode)
        Me.Controls.Add(Me.ListPeríodes)
        Me.Controls.Add(Me.txtCodiZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodiA)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCostosResumGeneralExplotació"
        Me.Tag = "1036.11"
        Me.Text = "Impressió del resum general d'explotació (Centres de Cost)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaCentreZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCentreA As System.Windows.Forms.Button
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents chkVerificació As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkInactius As System.Windows.Forms.CheckBox
    Friend WithEvents lblPeríode As System.Windows.Forms.Label
    Friend WithEvents ListPeríodes As System.Windows.Forms.ListBox
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
