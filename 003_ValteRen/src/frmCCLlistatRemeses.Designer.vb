<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCLlistatRemeses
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRemA = New System.Windows.Forms.TextBox
        Me.txtRemZ = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.comboBanc = New System.Windows.Forms.ComboBox
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Número remesa inicial :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(20, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Número remesa final :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRemA
        '
        Me.txtRemA.Location = New System.Drawing.Point(160, 9)
        Me.txtRemA.Name = "txtRemA"
        Me.txtRemA.Size = New System.Drawing.Size(49, 20)
        Me.txtRemA.TabIndex = 1
        '
        'txtRemZ
        '
        Me.txtRemZ.Location = New System.Drawing.Point(160, 35)
        Me.txtRemZ.Name = "txtRemZ"
        Me.txtRemZ.Size = New System.Drawing.Size(49, 20)
        Me.txtRemZ.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "Banc :{ES}Banco :"
        Me.Label3.Text = "Banc :"
        '
        'comboBanc
        '
        Me.comboBanc.FormattingEnabled = True
        Me.comboBanc.Location = New System.Drawing.Point(17, 100)
        Me.comboBanc.Name = "comboBanc"
        Me.comboBanc.Size = New System.Drawing.Size(191, 21)
        Me.comboBanc.TabIndex = 5
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(247, 94)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 6
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'frmCCLlistatRemeses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 137)
        Me.Controls.Add(Me.btnLlistar)
        Me.Controls.Add(Me.comboBanc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRemZ)
        Me.Controls.Add(Me.txtRemA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(350, 175)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 175)
        Me.Name = "frmCCLlistatRemeses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Llistat de remeses al cobrament{ES}Listado de remesas al cobro"
        Me.Text = "Llistat de remeses al cobrament"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRemA As System.Windows.Forms.TextBox
    Friend WithEvents txtRemZ As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboBanc As System.Windows.Forms.ComboBox
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
End Class
