<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopiarEnziparEnviar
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
        Me.grpFormats = New System.Windows.Forms.GroupBox()
        Me.optRAR = New System.Windows.Forms.RadioButton()
        Me.optZIP = New System.Windows.Forms.RadioButton()
        Me.optNoCompr = New System.Windows.Forms.RadioButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.chkOutlook = New System.Windows.Forms.CheckBox()
        Me.grpFormats.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpFormats
        '
        Me.grpFormats.Controls.Add(Me.optRAR)
        Me.grpFormats.Controls.Add(Me.optZIP)
        Me.grpFormats.Controls.Add(Me.optNoCompr)
        Me.grpFormats.Location = New System.Drawing.Point(9, 9)
        Me.grpFormats.Name = "grpFormats"
        Me.grpFormats.Size = New System.Drawing.Size(179, 101)
        Me.grpFormats.TabIndex = 0
        Me.grpFormats.TabStop = False
        Me.grpFormats.Tag = "Format del fitxer de còpia{ES}Formato del fichero de copia"
        Me.grpFormats.Text = "Format del fitxer de còpia"
        '
        'optRAR
        '
        Me.optRAR.AutoSize = True
        Me.optRAR.Location = New System.Drawing.Point(12, 67)
        Me.optRAR.Name = "optRAR"
        Me.optRAR.Size = New System.Drawing.Size(51, 17)
        Me.optRAR.TabIndex = 2
        Me.optRAR.TabStop = True
        Me.optRAR.Text = ".RAR"
        Me.optRAR.UseVisualStyleBackColor = True
        '
        'optZIP
        '
        Me.optZIP.AutoSize = True
        Me.optZIP.Location = New System.Drawing.Point(12, 44)
        Me.optZIP.Name = "optZIP"
        Me.optZIP.Size = New System.Drawing.Size(45, 17)
        Me.optZIP.TabIndex = 1
        Me.optZIP.TabStop = True
        Me.optZIP.Text = ".ZIP"
        Me.optZIP.UseVisualStyleBackColor = True
        '
        'optNoCompr
        '
        Me.optNoCompr.AutoSize = True
        Me.optNoCompr.Location = New System.Drawing.Point(12, 21)
        Me.optNoCompr.Name = "optNoCompr"
        Me.optNoCompr.Size = New System.Drawing.Size(102, 17)
        Me.optNoCompr.TabIndex = 0
        Me.optNoCompr.TabStop = True
        Me.optNoCompr.Tag = "Sense comprimir{ES}Sin comprimir"
        Me.optNoCompr.Text = "Sense comprimir"
        Me.optNoCompr.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(234, 74)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 38)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(316, 74)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 38)
        Me.btnAcceptar.TabIndex = 5
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'chkOutlook
        '
        Me.chkOutlook.AutoSize = True
        Me.chkOutlook.Location = New System.Drawing.Point(205, 30)
        Me.chkOutlook.Name = "chkOutlook"
        Me.chkOutlook.Size = New System.Drawing.Size(187, 17)
        Me.chkOutlook.TabIndex = 7
        Me.chkOutlook.Tag = "Enviar la còpia per email (Outlook){ES}Enviar la copia por email (Outlook)"
        Me.chkOutlook.Text = "Enviar la còpia per email (Outlook)"
        Me.chkOutlook.UseVisualStyleBackColor = True
        '
        'frmCopiarEnziparEnviar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 122)
        Me.Controls.Add(Me.chkOutlook)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpFormats)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCopiarEnziparEnviar"
        Me.Tag = "Copiar, enzipar i enviar la comptabilitat per actual email{ES}Copiar, enz" & _
    "ipar y enviar la contabilidad actual por email"
        Me.Text = "Copiar, enzipar i enviar la comptabilitat actual per email"
        Me.grpFormats.ResumeLayout(False)
        Me.grpFormats.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpFormats As System.Windows.Forms.GroupBox
    Friend WithEvents optRAR As System.Windows.Forms.RadioButton
    Friend WithEvents optZIP As System.Windows.Forms.RadioButton
    Friend WithEvents optNoCompr As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents chkOutlook As System.Windows.Forms.CheckBox
End Class
