<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPGCTria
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
        Me.lblPlaGeneralComptable = New System.Windows.Forms.Label()
        Me.comboPGC = New System.Windows.Forms.ComboBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPlaGeneralComptable
        '
        Me.lblPlaGeneralComptable.ForeColor = System.Drawing.Color.Navy
        Me.lblPlaGeneralComptable.Location = New System.Drawing.Point(35, 9)
        Me.lblPlaGeneralComptable.Name = "lblPlaGeneralComptable"
        Me.lblPlaGeneralComptable.Size = New System.Drawing.Size(218, 18)
        Me.lblPlaGeneralComptable.TabIndex = 4
        Me.lblPlaGeneralComptable.Tag = "3040.102"
        Me.lblPlaGeneralComptable.Text = "Pla General de Comptabilitat de referència :"
        Me.lblPlaGeneralComptable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboPGC
        '
        Me.comboPGC.FormattingEnabled = True
        Me.comboPGC.Location = New System.Drawing.Point(144, 30)
        Me.comboPGC.Name = "comboPGC"
        Me.comboPGC.Size = New System.Drawing.Size(109, 21)
        Me.comboPGC.TabIndex = 3
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(164, 71)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 30)
        Me.btnCancelar.TabIndex = 155
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(246, 71)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 30)
        Me.btnAcceptar.TabIndex = 154
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'frmPGCTria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 112)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblPlaGeneralComptable)
        Me.Controls.Add(Me.comboPGC)
        Me.MaximumSize = New System.Drawing.Size(350, 150)
        Me.Name = "frmPGCTria"
        Me.Tag = "3040"
        Me.Text = "Pla General de Comptabilitat"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPlaGeneralComptable As System.Windows.Forms.Label
    Friend WithEvents comboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
End Class
