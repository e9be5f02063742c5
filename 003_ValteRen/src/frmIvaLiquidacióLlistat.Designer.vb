<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIvaLiquidacióLlistat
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optTrimestral = New System.Windows.Forms.RadioButton()
        Me.optMensual = New System.Windows.Forms.RadioButton()
        Me.comboMesos = New System.Windows.Forms.ComboBox()
        Me.comboTrimestres = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comboTrimestres)
        Me.GroupBox1.Controls.Add(Me.comboMesos)
        Me.GroupBox1.Controls.Add(Me.optTrimestral)
        Me.GroupBox1.Controls.Add(Me.optMensual)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 95)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "Periode a liquidar{ES}Periodo a liquidar"
        Me.GroupBox1.Text = "Periode a liquidar"
        '
        'optTrimestral
        '
        Me.optTrimestral.AutoSize = True
        Me.optTrimestral.Location = New System.Drawing.Point(15, 59)
        Me.optTrimestral.Name = "optTrimestral"
        Me.optTrimestral.Size = New System.Drawing.Size(70, 17)
        Me.optTrimestral.TabIndex = 1
        Me.optTrimestral.TabStop = True
        Me.optTrimestral.Text = "Trimestral"
        Me.optTrimestral.UseVisualStyleBackColor = True
        '
        'optMensual
        '
        Me.optMensual.AutoSize = True
        Me.optMensual.Location = New System.Drawing.Point(15, 22)
        Me.optMensual.Name = "optMensual"
        Me.optMensual.Size = New System.Drawing.Size(65, 17)
        Me.optMensual.TabIndex = 0
        Me.optMensual.TabStop = True
        Me.optMensual.Text = "Mensual"
        Me.optMensual.UseVisualStyleBackColor = True
        '
        'comboMesos
        '
        Me.comboMesos.FormattingEnabled = True
        Me.comboMesos.Location = New System.Drawing.Point(129, 18)
        Me.comboMesos.Name = "comboMesos"
        Me.comboMesos.Size = New System.Drawing.Size(152, 21)
        Me.comboMesos.TabIndex = 2
        '
        'comboTrimestres
        '
        Me.comboTrimestres.FormattingEnabled = True
        Me.comboTrimestres.Location = New System.Drawing.Point(129, 55)
        Me.comboTrimestres.Name = "comboTrimestres"
        Me.comboTrimestres.Size = New System.Drawing.Size(150, 21)
        Me.comboTrimestres.TabIndex = 3
        '
        'frmIvaLiquidacióLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 386)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmIvaLiquidacióLlistat"
        Me.Text = "frmIvaLiqidacióLlistat"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optTrimestral As System.Windows.Forms.RadioButton
    Friend WithEvents optMensual As System.Windows.Forms.RadioButton
    Friend WithEvents comboTrimestres As System.Windows.Forms.ComboBox
    Friend WithEvents comboMesos As System.Windows.Forms.ComboBox
End Class
