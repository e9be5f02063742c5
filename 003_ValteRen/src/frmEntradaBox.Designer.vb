<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntradaBox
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
        Me.lblDescripció = New System.Windows.Forms.Label
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.txtTextEntrat = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblDescripció
        '
        Me.lblDescripció.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDescripció.Location = New System.Drawing.Point(0, 1)
        Me.lblDescripció.Name = "lblDescripció"
        Me.lblDescripció.Size = New System.Drawing.Size(284, 52)
        Me.lblDescripció.TabIndex = 5
        Me.lblDescripció.Text = "lblDescripció"
        Me.lblDescripció.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(210, 83)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(64, 23)
        Me.btnAcceptar.TabIndex = 4
        Me.btnAcceptar.Tag = "Acceptar{ES}Aceptar"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'txtTextEntrat
        '
        Me.txtTextEntrat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTextEntrat.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextEntrat.Location = New System.Drawing.Point(53, 55)
        Me.txtTextEntrat.MaxLength = 10
        Me.txtTextEntrat.Name = "txtTextEntrat"
        Me.txtTextEntrat.Size = New System.Drawing.Size(181, 22)
        Me.txtTextEntrat.TabIndex = 3
        Me.txtTextEntrat.Text = "txtTextEntrat"
        Me.txtTextEntrat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmEntradaBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 112)
        Me.Controls.Add(Me.lblDescripció)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtTextEntrat)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEntradaBox"
        Me.Text = "frmEntradaBox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescripció As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents txtTextEntrat As System.Windows.Forms.TextBox
End Class
