<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptabActualActivarCostos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNivellsCostos1 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos2 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos4 = New System.Windows.Forms.TextBox
        Me.txtNivellsCostos3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.optQuants1 = New System.Windows.Forms.RadioButton
        Me.optQuants2 = New System.Windows.Forms.RadioButton
        Me.optQuants4 = New System.Windows.Forms.RadioButton
        Me.optQuants3 = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "6112"
        Me.Label1.Text = "Estructuració dels Centres de Cost :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Tag = "6109.01"
        Me.Label2.Text = "Quants nivells diferents:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Tag = "6109.03"
        Me.Label4.Text = "Dígits a cada nivell:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(146, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Tag = ""
        Me.Label5.Text = "( màx. 9 )"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNivellsCostos1
        '
        Me.txtNivellsCostos1.Location = New System.Drawing.Point(164, 73)
        Me.txtNivellsCostos1.Name = "txtNivellsCostos1"
        Me.txtNivellsCostos1.Size = New System.Drawing.Size(14, 20)
        Me.txtNivellsCostos1.TabIndex = 6
        Me.txtNivellsCostos1.Text = "4"
        '
        'txtNivellsCostos2
        '
        Me.txtNivellsCostos2.Location = New System.Drawing.Point(184, 73)
        Me.txtNivellsCostos2.Name = "txtNivellsCostos2"
        Me.txtNivellsCostos2.ReadOnly = True
        Me.txtNivellsCostos2.Size = New System.Drawing.Size(14, 20)
        Me.txtNivellsCostos2.TabIndex = 8
        '
        'txtNivellsCostos4
        '
        Me.txtNivellsCostos4.Location = New System.Drawing.Point(224, 73)
        Me.txtNivellsCostos4.Name = "txtNivellsCostos4"
        Me.txtNivellsCostos4.ReadOnly = True
        Me.txtNivellsCostos4.Size = New System.Drawing.Size(14, 20)
        Me.txtNivellsCostos4.TabIndex = 12
        '
        'txtNivellsCostos3
        '
        Me.txtNivellsCostos3.Location = New System.Drawing.Point(204, 73)
        Me.txtNivellsCostos3.Name = "txtNivellsCostos3"
        Me.txtNivellsCostos3.ReadOnly = True
        Me.txtNivellsCostos3.Size = New System.Drawing.Size(14, 20)
        Me.txtNivellsCostos3.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(165, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(185, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(205, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(225, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "4"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(164, 115)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 25)
        Me.btnCancelar.TabIndex = 15
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(246, 115)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 25)
        Me.btnAcceptar.TabIndex = 14
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'optQuants1
        '
        Me.optQuants1.AutoSize = True
        Me.optQuants1.Checked = True
        Me.optQuants1.Location = New System.Drawing.Point(166, 46)
        Me.optQuants1.Name = "optQuants1"
        Me.optQuants1.Size = New System.Drawing.Size(14, 13)
        Me.optQuants1.TabIndex = 16
        Me.optQuants1.TabStop = True
        Me.optQuants1.UseVisualStyleBackColor = True
        '
        'optQuants2
        '
        Me.optQuants2.AutoSize = True
        Me.optQuants2.Location = New System.Drawing.Point(186, 46)
        Me.optQuants2.Name = "optQuants2"
        Me.optQuants2.Size = New System.Drawing.Size(14, 13)
        Me.optQuants2.TabIndex = 17
        Me.optQuants2.UseVisualStyleBackColor = True
        '
        'optQuants4
        '
        Me.optQuants4.AutoSize = True
        Me.optQuants4.Location = New System.Drawing.Point(226, 46)
        Me.optQuants4.Name = "optQuants4"
        Me.optQuants4.Size = New System.Drawing.Size(14, 13)
        Me.optQuants4.TabIndex = 19
        Me.optQuants4.UseVisualStyleBackColor = True
        '
        'optQuants3
        '
        Me.optQuants3.AutoSize = True
        Me.optQuants3.Location = New System.Drawing.Point(206, 46)
        Me.optQuants3.Name = "optQuants3"
        Me.optQuants3.Size = New System.Drawing.Size(14, 13)
        Me.optQuants3.TabIndex = 18
        Me.optQuants3.UseVisualStyleBackColor = True
        '
        'frmComptabActualActivarCostos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 162)
        Me.Controls.Add(Me.optQuants4)
        Me.Controls.Add(Me.optQuants3)
        Me.Controls.Add(Me.optQuants2)
        Me.Controls.Add(Me.optQuants1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNivellsCostos4)
        Me.Controls.Add(Me.txtNivellsCostos3)
        Me.Controls.Add(Me.txtNivellsCostos2)
        Me.Controls.Add(Me.txtNivellsCostos1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 200)
        Me.Name = "frmComptabActualActivarCostos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "6112.121"
        Me.Text = "Activar control de Centres de Cost"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNivellsCostos1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos4 As System.Windows.Forms.TextBox
    Friend WithEvents txtNivellsCostos3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents optQuants1 As System.Windows.Forms.RadioButton
    Friend WithEvents optQuants2 As System.Windows.Forms.RadioButton
    Friend WithEvents optQuants4 As System.Windows.Forms.RadioButton
    Friend WithEvents optQuants3 As System.Windows.Forms.RadioButton
End Class
