<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentsPredefFormula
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbtnNum = New System.Windows.Forms.RadioButton()
        Me.rbtnFormula = New System.Windows.Forms.RadioButton()
        Me.txtformula = New System.Windows.Forms.TextBox()
        Me.lblAjuda = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbtnNum
        '
        Me.rbtnNum.AutoSize = True
        Me.rbtnNum.Location = New System.Drawing.Point(12, 12)
        Me.rbtnNum.Name = "rbtnNum"
        Me.rbtnNum.Size = New System.Drawing.Size(160, 17)
        Me.rbtnNum.TabIndex = 0
        Me.rbtnNum.Tag = "Import{ES}Importe"
        Me.rbtnNum.Text = "Import"
        '
        'rbtnFormula
        '
        Me.rbtnFormula.AutoSize = True
        Me.rbtnFormula.Location = New System.Drawing.Point(180, 12)
        Me.rbtnFormula.Name = "rbtnFormula"
        Me.rbtnFormula.Size = New System.Drawing.Size(160, 17)
        Me.rbtnFormula.TabIndex = 1
        Me.rbtnFormula.Tag = "Fórmula{ES}Fórmula"
        Me.rbtnFormula.Text = "Fórmula"
        '
        'txtformula
        '
        Me.txtformula.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtformula.Location = New System.Drawing.Point(12, 40)
        Me.txtformula.MaxLength = 255
        Me.txtformula.Name = "txtformula"
        Me.txtformula.Size = New System.Drawing.Size(360, 20)
        Me.txtformula.TabIndex = 2
        '
        'lblAjuda
        '
        Me.lblAjuda.ForeColor = System.Drawing.Color.Navy
        Me.lblAjuda.Location = New System.Drawing.Point(12, 66)
        Me.lblAjuda.Name = "lblAjuda"
        Me.lblAjuda.Size = New System.Drawing.Size(360, 30)
        Me.lblAjuda.TabIndex = 3
        Me.lblAjuda.Text = "[N1] [N2] [N3] [N4]   + - * /"
        '
        'btnAcceptar
        '
        Me.btnAcceptar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(170, 104)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(98, 34)
        Me.btnAcceptar.TabIndex = 4
        Me.btnAcceptar.Tag = "Acceptar{ES}Aceptar"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(274, 104)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 34)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Tag = "Cancel·lar{ES}Cancelar"
        Me.btnCancelar.Text = "Cancel·lar"
        '
        'frmAssentamentsPredefFormula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New System.Drawing.Size(384, 150)
        Me.Controls.Add(Me.rbtnNum)
        Me.Controls.Add(Me.rbtnFormula)
        Me.Controls.Add(Me.txtformula)
        Me.Controls.Add(Me.lblAjuda)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Name = "frmAssentamentsPredefFormula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Import{ES}Importe"
        Me.Text = "Import"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbtnNum As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnFormula As System.Windows.Forms.RadioButton
    Friend WithEvents txtformula As System.Windows.Forms.TextBox
    Friend WithEvents lblAjuda As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

End Class
