<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValteRenLogoInicial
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
        Me.components = New System.ComponentModel.Container()
        Me.lblEmpresaUsuari = New System.Windows.Forms.Label()
        Me.lblEmpresaNom = New System.Windows.Forms.Label()
        Me.pictLogo = New System.Windows.Forms.PictureBox()
        Me.lblExercici = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblVersió = New System.Windows.Forms.Label()
        CType(Me.pictLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEmpresaUsuari
        '
        Me.lblEmpresaUsuari.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEmpresaUsuari.AutoSize = True
        Me.lblEmpresaUsuari.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresaUsuari.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpresaUsuari.Location = New System.Drawing.Point(396, 167)
        Me.lblEmpresaUsuari.Name = "lblEmpresaUsuari"
        Me.lblEmpresaUsuari.Size = New System.Drawing.Size(105, 13)
        Me.lblEmpresaUsuari.TabIndex = 21
        Me.lblEmpresaUsuari.Text = "lblEmpresaUsuari"
        Me.lblEmpresaUsuari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEmpresaNom
        '
        Me.lblEmpresaNom.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEmpresaNom.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresaNom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblEmpresaNom.Location = New System.Drawing.Point(41, 9)
        Me.lblEmpresaNom.Name = "lblEmpresaNom"
        Me.lblEmpresaNom.Size = New System.Drawing.Size(597, 34)
        Me.lblEmpresaNom.TabIndex = 19
        Me.lblEmpresaNom.Text = "lblEmpresaNom"
        Me.lblEmpresaNom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pictLogo
        '
        Me.pictLogo.ErrorImage = Nothing
        Me.pictLogo.Image = My.Resources.Resources.ValteRen
        Me.pictLogo.Location = New System.Drawing.Point(156, 66)
        Me.pictLogo.Name = "pictLogo"
        Me.pictLogo.Size = New System.Drawing.Size(326, 85)
        Me.pictLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictLogo.TabIndex = 20
        Me.pictLogo.TabStop = False
        '
        'lblExercici
        '
        Me.lblExercici.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblExercici.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExercici.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblExercici.Location = New System.Drawing.Point(41, 44)
        Me.lblExercici.Name = "lblExercici"
        Me.lblExercici.Size = New System.Drawing.Size(597, 19)
        Me.lblExercici.TabIndex = 22
        Me.lblExercici.Text = "lblExercici"
        Me.lblExercici.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersió
        '
        Me.lblVersió.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVersió.AutoSize = True
        Me.lblVersió.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersió.ForeColor = System.Drawing.Color.Black
        Me.lblVersió.Location = New System.Drawing.Point(304, 154)
        Me.lblVersió.Name = "lblVersió"
        Me.lblVersió.Size = New System.Drawing.Size(55, 13)
        Me.lblVersió.TabIndex = 23
        Me.lblVersió.Text = "lblVersió"
        Me.lblVersió.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmValteRenLogoInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(664, 252)
        Me.Controls.Add(Me.lblVersió)
        Me.Controls.Add(Me.lblExercici)
        Me.Controls.Add(Me.lblEmpresaUsuari)
        Me.Controls.Add(Me.pictLogo)
        Me.Controls.Add(Me.lblEmpresaNom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmValteRenLogoInicial"
        Me.Text = "pbfrmLogoInicial"
        CType(Me.pictLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblEmpresaUsuari As System.Windows.Forms.Label
    Friend WithEvents pictLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblEmpresaNom As System.Windows.Forms.Label
    Friend WithEvents lblExercici As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblVersió As System.Windows.Forms.Label
End Class
