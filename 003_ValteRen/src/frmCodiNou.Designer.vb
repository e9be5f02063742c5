<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodiNou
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
        Me.lblAvís = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblTipPalId = New System.Windows.Forms.Label()
        Me.txtParCodi = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblAvís
        '
        Me.lblAvís.Location = New System.Drawing.Point(40, 9)
        Me.lblAvís.Name = "lblAvís"
        Me.lblAvís.Size = New System.Drawing.Size(222, 38)
        Me.lblAvís.TabIndex = 3
        Me.lblAvís.Text = "avís"
        Me.lblAvís.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAcceptar
        '
        Me.btnAcceptar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(219, 99)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(64, 23)
        Me.btnAcceptar.TabIndex = 12
        Me.btnAcceptar.Tag = "Acceptar{ES}Aceptar"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(30, 54)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 8
        Me.lblTipPalId.Tag = "Codi{ES}Código"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParCodi
        '
        Me.txtParCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParCodi.Location = New System.Drawing.Point(108, 50)
        Me.txtParCodi.MaxLength = 15
        Me.txtParCodi.Name = "txtParCodi"
        Me.txtParCodi.Size = New System.Drawing.Size(110, 21)
        Me.txtParCodi.TabIndex = 9
        Me.txtParCodi.TabStop = False
        Me.txtParCodi.Text = "12345678910123"
        '
        'frmCodiNou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 154)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtParCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.Controls.Add(Me.lblAvís)
        Me.Name = "frmCodiNou"
        Me.Text = "frmCodiNou"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAvís As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents txtParCodi As System.Windows.Forms.TextBox
End Class
