<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIdiomaInicial
    Inherits System.Windows.Forms.Form

    'Form esbrina a dispose els components: utilitzeu-lo per netejar
    'la llista de components.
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

    'Requerit pel Disenyador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Procediment següent és necessari
    'pel Disenyador de Windows Forms
    'Pot modificar-se utilitzant el Disenyador de Windows Forms.  
    'No ho modifiqui utilitzant l'editor de codis.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.rbCatala = New System.Windows.Forms.RadioButton()
        Me.rbEspañol = New System.Windows.Forms.RadioButton()
        Me.rbEnglish = New System.Windows.Forms.RadioButton()
        Me.rbFrançais = New System.Windows.Forms.RadioButton()
        Me.rbAndorra = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnContinuar
        '
        Me.btnContinuar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinuar.BackColor = System.Drawing.Color.YellowGreen
        Me.btnContinuar.Location = New System.Drawing.Point(174, 109)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(98, 36)
        Me.btnContinuar.TabIndex = 9
        Me.btnContinuar.Tag = ""
        Me.btnContinuar.Text = "Continuar"
        Me.btnContinuar.UseVisualStyleBackColor = False
        '
        'rbCatala
        '
        Me.rbCatala.AutoSize = True
        Me.rbCatala.Checked = True
        Me.rbCatala.Location = New System.Drawing.Point(30, 36)
        Me.rbCatala.Name = "rbCatala"
        Me.rbCatala.Size = New System.Drawing.Size(55, 17)
        Me.rbCatala.TabIndex = 10
        Me.rbCatala.TabStop = True
        Me.rbCatala.Tag = "CA"
        Me.rbCatala.Text = "Català"
        Me.rbCatala.UseVisualStyleBackColor = True
        '
        'rbEspañol
        '
        Me.rbEspañol.AutoSize = True
        Me.rbEspañol.Location = New System.Drawing.Point(30, 59)
        Me.rbEspañol.Name = "rbEspañol"
        Me.rbEspañol.Size = New System.Drawing.Size(63, 17)
        Me.rbEspañol.TabIndex = 11
        Me.rbEspañol.TabStop = True
        Me.rbEspañol.Tag = "ES"
        Me.rbEspañol.Text = "Español"
        Me.rbEspañol.UseVisualStyleBackColor = True
        '
        'rbEnglish
        '
        Me.rbEnglish.AutoSize = True
        Me.rbEnglish.Location = New System.Drawing.Point(30, 82)
        Me.rbEnglish.Name = "rbEnglish"
        Me.rbEnglish.Size = New System.Drawing.Size(59, 17)
        Me.rbEnglish.TabIndex = 12
        Me.rbEnglish.TabStop = True
        Me.rbEnglish.Tag = "EN"
        Me.rbEnglish.Text = "English"
        Me.rbEnglish.UseVisualStyleBackColor = True
        '
        'rbFrançais
        '
        Me.rbFrançais.AutoSize = True
        Me.rbFrançais.Location = New System.Drawing.Point(30, 105)
        Me.rbFrançais.Name = "rbFrançais"
        Me.rbFrançais.Size = New System.Drawing.Size(65, 17)
        Me.rbFrançais.TabIndex = 13
        Me.rbFrançais.TabStop = True
        Me.rbFrançais.Tag = "FR"
        Me.rbFrançais.Text = "Français"
        Me.rbFrançais.UseVisualStyleBackColor = True
        '
        'rbAndorra
        '
        Me.rbAndorra.AutoSize = True
        Me.rbAndorra.Location = New System.Drawing.Point(30, 128)
        Me.rbAndorra.Name = "rbAndorra"
        Me.rbAndorra.Size = New System.Drawing.Size(101, 17)
        Me.rbAndorra.TabIndex = 14
        Me.rbAndorra.TabStop = True
        Me.rbAndorra.Tag = "AN"
        Me.rbAndorra.Text = "Català (Andorra)"
        Me.rbAndorra.UseVisualStyleBackColor = True
        '
        'frmIdiomaInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 161)
        Me.ControlBox = False
        Me.Controls.Add(Me.rbAndorra)
        Me.Controls.Add(Me.rbFrançais)
        Me.Controls.Add(Me.rbEnglish)
        Me.Controls.Add(Me.rbEspañol)
        Me.Controls.Add(Me.rbCatala)
        Me.Controls.Add(Me.btnContinuar)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "frmIdiomaInicial"
        Me.Text = "CALVANOR - Seleccioneu l'IDIOMA inicial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
    Friend WithEvents rbCatala As System.Windows.Forms.RadioButton
    Friend WithEvents rbEspañol As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents rbFrançais As System.Windows.Forms.RadioButton
    Friend WithEvents rbAndorra As System.Windows.Forms.RadioButton
End Class
