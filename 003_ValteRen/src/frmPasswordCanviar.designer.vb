<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasswordCanviar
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
        Me.lblTipus = New System.Windows.Forms.Label()
        Me.txtPassword0 = New System.Windows.Forms.TextBox()
        Me.lblContrasenya = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblExercici = New System.Windows.Forms.Label()
        Me.lblNom = New System.Windows.Forms.Label()
        Me.txtPassword1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTipus
        '
        Me.lblTipus.AutoSize = True
        Me.lblTipus.Location = New System.Drawing.Point(281, 40)
        Me.lblTipus.Name = "lblTipus"
        Me.lblTipus.Size = New System.Drawing.Size(43, 13)
        Me.lblTipus.TabIndex = 7
        Me.lblTipus.Text = "lblTipus"
        Me.lblTipus.Visible = False
        '
        'txtPassword0
        '
        Me.txtPassword0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword0.Location = New System.Drawing.Point(185, 41)
        Me.txtPassword0.MaxLength = 8
        Me.txtPassword0.Name = "txtPassword0"
        Me.txtPassword0.Size = New System.Drawing.Size(64, 20)
        Me.txtPassword0.TabIndex = 3
        Me.txtPassword0.UseSystemPasswordChar = True
        '
        'lblContrasenya
        '
        Me.lblContrasenya.Location = New System.Drawing.Point(3, 42)
        Me.lblContrasenya.Name = "lblContrasenya"
        Me.lblContrasenya.Size = New System.Drawing.Size(176, 19)
        Me.lblContrasenya.TabIndex = 2
        Me.lblContrasenya.Tag = "60.002"
        Me.lblContrasenya.Text = "Entreu la NOVA contrasenya :"
        Me.lblContrasenya.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.LightGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(273, 85)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(74, 32)
        Me.btnAcceptar.TabIndex = 6
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblExercici
        '
        Me.lblExercici.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblExercici.Location = New System.Drawing.Point(0, 22)
        Me.lblExercici.Name = "lblExercici"
        Me.lblExercici.Size = New System.Drawing.Size(351, 18)
        Me.lblExercici.TabIndex = 1
        Me.lblExercici.Text = "lblExercici"
        Me.lblExercici.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNom
        '
        Me.lblNom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.Location = New System.Drawing.Point(0, 4)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(351, 18)
        Me.lblNom.TabIndex = 0
        Me.lblNom.Text = "lblNom"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPassword1
        '
        Me.txtPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword1.Location = New System.Drawing.Point(185, 67)
        Me.txtPassword1.MaxLength = 8
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.Size = New System.Drawing.Size(64, 20)
        Me.txtPassword1.TabIndex = 5
        Me.txtPassword1.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Tag = "60.003"
        Me.Label1.Text = "Confirmeu la NOVA contrasenya :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPasswordCanviar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 120)
        Me.Controls.Add(Me.txtPassword1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTipus)
        Me.Controls.Add(Me.txtPassword0)
        Me.Controls.Add(Me.lblContrasenya)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblExercici)
        Me.Controls.Add(Me.lblNom)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(367, 158)
        Me.Name = "frmPasswordCanviar"
        Me.Tag = "60.001"
        Me.Text = "Canvi de contrasenya"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTipus As System.Windows.Forms.Label
    Friend WithEvents txtPassword0 As System.Windows.Forms.TextBox
    Friend WithEvents lblContrasenya As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblExercici As System.Windows.Forms.Label
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents txtPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
