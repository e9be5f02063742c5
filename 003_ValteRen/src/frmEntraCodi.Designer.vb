<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntraCodi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtCodi = New System.Windows.Forms.TextBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblAvís = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCodi
        '
        Me.txtCodi.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodi.Location = New System.Drawing.Point(68, 41)
        Me.txtCodi.MaxLength = 10
        Me.txtCodi.Name = "txtCodi"
        Me.txtCodi.Size = New System.Drawing.Size(95, 22)
        Me.txtCodi.TabIndex = 0
        Me.txtCodi.Text = "1234567890"
        Me.txtCodi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAcceptar
        '
        Me.btnAcceptar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(158, 77)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(64, 23)
        Me.btnAcceptar.TabIndex = 1
        Me.btnAcceptar.Tag = "Acceptar{ES}Aceptar"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblAvís
        '
        Me.lblAvís.Location = New System.Drawing.Point(4, 0)
        Me.lblAvís.Name = "lblAvís"
        Me.lblAvís.Size = New System.Drawing.Size(222, 38)
        Me.lblAvís.TabIndex = 2
        Me.lblAvís.Text = "avís"
        Me.lblAvís.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmEntraCodi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(234, 111)
        Me.Controls.Add(Me.lblAvís)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtCodi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(250, 150)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 150)
        Me.Name = "frmEntraCodi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Entrada de codi{ES}Entrada de código"
        Me.Text = "Entrada de codi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCodi As TextBox
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents lblAvís As Label
End Class
