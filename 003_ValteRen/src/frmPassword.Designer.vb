<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassword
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
        Me.lblNom = New System.Windows.Forms.Label()
        Me.lblExercici = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.lblContrasenya = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblTipus = New System.Windows.Forms.Label()
        Me.chkRecordar = New System.Windows.Forms.CheckBox()
        Me.lblEnBlancConsulta = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblPassword2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblNom
        '
        Me.lblNom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.Location = New System.Drawing.Point(0, 0)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(354, 18)
        Me.lblNom.TabIndex = 0
        Me.lblNom.Text = "lblNom"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExercici
        '
        Me.lblExercici.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExercici.Location = New System.Drawing.Point(0, 18)
        Me.lblExercici.Name = "lblExercici"
        Me.lblExercici.Size = New System.Drawing.Size(354, 18)
        Me.lblExercici.TabIndex = 1
        Me.lblExercici.Text = "lblExercici"
        Me.lblExercici.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.LightGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(276, 83)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(74, 32)
        Me.btnAcceptar.TabIndex = 6
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.LightSalmon
        Me.btnCancelar.Location = New System.Drawing.Point(276, 51)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(74, 32)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'lblContrasenya
        '
        Me.lblContrasenya.Location = New System.Drawing.Point(40, 38)
        Me.lblContrasenya.Name = "lblContrasenya"
        Me.lblContrasenya.Size = New System.Drawing.Size(98, 19)
        Me.lblContrasenya.TabIndex = 2
        Me.lblContrasenya.Tag = "60"
        Me.lblContrasenya.Text = "Contrasenya :"
        Me.lblContrasenya.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Location = New System.Drawing.Point(144, 38)
        Me.txtPassword.MaxLength = 8
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(67, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'lblTipus
        '
        Me.lblTipus.AutoSize = True
        Me.lblTipus.Location = New System.Drawing.Point(281, 36)
        Me.lblTipus.Name = "lblTipus"
        Me.lblTipus.Size = New System.Drawing.Size(43, 13)
        Me.lblTipus.TabIndex = 8
        Me.lblTipus.Text = "lblTipus"
        Me.lblTipus.Visible = False
        '
        'chkRecordar
        '
        Me.chkRecordar.AutoSize = True
        Me.chkRecordar.Location = New System.Drawing.Point(67, 64)
        Me.chkRecordar.Name = "chkRecordar"
        Me.chkRecordar.Size = New System.Drawing.Size(168, 17)
        Me.chkRecordar.TabIndex = 4
        Me.chkRecordar.Tag = "9000.002"
        Me.chkRecordar.Text = "Vàlid fins a tancar el programa"
        Me.chkRecordar.UseVisualStyleBackColor = True
        '
        'lblEnBlancConsulta
        '
        Me.lblEnBlancConsulta.AutoSize = True
        Me.lblEnBlancConsulta.Location = New System.Drawing.Point(64, 87)
        Me.lblEnBlancConsulta.Name = "lblEnBlancConsulta"
        Me.lblEnBlancConsulta.Size = New System.Drawing.Size(171, 13)
        Me.lblEnBlancConsulta.TabIndex = 5
        Me.lblEnBlancConsulta.Tag = "9000.003"
        Me.lblEnBlancConsulta.Text = "En blanc: accés en mode consulta"
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPassword.AutoSize = True
        Me.lblPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPassword.Location = New System.Drawing.Point(0, 102)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(63, 13)
        Me.lblPassword.TabIndex = 9
        Me.lblPassword.Text = "lblPassword"
        Me.lblPassword.Visible = False
        '
        'lblPassword2
        '
        Me.lblPassword2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPassword2.AutoSize = True
        Me.lblPassword2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPassword2.Location = New System.Drawing.Point(201, 102)
        Me.lblPassword2.Name = "lblPassword2"
        Me.lblPassword2.Size = New System.Drawing.Size(69, 13)
        Me.lblPassword2.TabIndex = 10
        Me.lblPassword2.Text = "lblPassword2"
        Me.lblPassword2.Visible = False
        '
        'frmPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 122)
        Me.Controls.Add(Me.lblPassword2)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lblEnBlancConsulta)
        Me.Controls.Add(Me.chkRecordar)
        Me.Controls.Add(Me.lblTipus)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblContrasenya)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblExercici)
        Me.Controls.Add(Me.lblNom)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(470, 260)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(370, 160)
        Me.Name = "frmPassword"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "60"
        Me.Text = "Contrasenya"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents lblExercici As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lblContrasenya As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblTipus As System.Windows.Forms.Label
    Friend WithEvents chkRecordar As System.Windows.Forms.CheckBox
    Friend WithEvents lblEnBlancConsulta As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblPassword2 As System.Windows.Forms.Label
End Class
