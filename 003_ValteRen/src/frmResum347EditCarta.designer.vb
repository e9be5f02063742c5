<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResum347EditCarta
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
        Me.lblSalutacio = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtText1 = New System.Windows.Forms.TextBox()
        Me.txtText2 = New System.Windows.Forms.TextBox()
        Me.txtText0 = New System.Windows.Forms.TextBox()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.btnRestituir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSalutacio
        '
        Me.lblSalutacio.AutoSize = True
        Me.lblSalutacio.ForeColor = System.Drawing.Color.Navy
        Me.lblSalutacio.Location = New System.Drawing.Point(12, 13)
        Me.lblSalutacio.Name = "lblSalutacio"
        Me.lblSalutacio.Size = New System.Drawing.Size(54, 13)
        Me.lblSalutacio.TabIndex = 0
        Me.lblSalutacio.Tag = "1039.403"
        Me.lblSalutacio.Text = "Salutació:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "1039.405"
        Me.Label1.Text = "Text:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 239)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "1039.404"
        Me.Label2.Text = "Comiat:"
        '
        'txtText1
        '
        Me.txtText1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText1.Location = New System.Drawing.Point(12, 58)
        Me.txtText1.Multiline = True
        Me.txtText1.Name = "txtText1"
        Me.txtText1.Size = New System.Drawing.Size(710, 169)
        Me.txtText1.TabIndex = 4
        '
        'txtText2
        '
        Me.txtText2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText2.Location = New System.Drawing.Point(12, 255)
        Me.txtText2.Multiline = True
        Me.txtText2.Name = "txtText2"
        Me.txtText2.Size = New System.Drawing.Size(710, 141)
        Me.txtText2.TabIndex = 5
        '
        'txtText0
        '
        Me.txtText0.Location = New System.Drawing.Point(68, 12)
        Me.txtText0.Name = "txtText0"
        Me.txtText0.Size = New System.Drawing.Size(244, 20)
        Me.txtText0.TabIndex = 6
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(624, 414)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 7
        Me.btnDesar_i_Sortir.Tag = "&Desar i sortir{ES}&Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "&Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'btnRestituir
        '
        Me.btnRestituir.BackColor = System.Drawing.Color.PeachPuff
        Me.btnRestituir.Location = New System.Drawing.Point(15, 402)
        Me.btnRestituir.Name = "btnRestituir"
        Me.btnRestituir.Size = New System.Drawing.Size(110, 36)
        Me.btnRestituir.TabIndex = 8
        Me.btnRestituir.Tag = "1039.408"
        Me.btnRestituir.Text = "Restituir el text per defecte original"
        Me.btnRestituir.UseVisualStyleBackColor = False
        '
        'frmResum347EditCarta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 462)
        Me.Controls.Add(Me.btnRestituir)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.txtText0)
        Me.Controls.Add(Me.txtText2)
        Me.Controls.Add(Me.txtText1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSalutacio)
        Me.ForeColor = System.Drawing.Color.Navy
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(750, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(750, 500)
        Me.Name = "frmResum347EditCarta"
        Me.Tag = "1039.401"
        Me.Text = "Edició del text de la carta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSalutacio As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtText1 As TextBox
    Friend WithEvents txtText2 As TextBox
    Friend WithEvents txtText0 As TextBox
    Friend WithEvents btnDesar_i_Sortir As Button
    Friend WithEvents btnRestituir As Button
End Class
