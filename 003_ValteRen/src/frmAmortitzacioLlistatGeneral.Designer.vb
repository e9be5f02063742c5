<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmortitzacioLlistatGeneral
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkBaixesOcultar = New System.Windows.Forms.CheckBox
        Me.chkDetall = New System.Windows.Forms.CheckBox
        Me.btnLlistar = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBaixesOcultar)
        Me.GroupBox1.Controls.Add(Me.chkDetall)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(263, 127)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "3010.021"
        Me.GroupBox1.Text = "Elements a imprimir"
        '
        'chkBaixesOcultar
        '
        Me.chkBaixesOcultar.AutoSize = True
        Me.chkBaixesOcultar.Location = New System.Drawing.Point(16, 49)
        Me.chkBaixesOcultar.Name = "chkBaixesOcultar"
        Me.chkBaixesOcultar.Size = New System.Drawing.Size(143, 17)
        Me.chkBaixesOcultar.TabIndex = 1
        Me.chkBaixesOcultar.Tag = "3010.003"
        Me.chkBaixesOcultar.Text = "Ocultar partides de baixa"
        Me.chkBaixesOcultar.UseVisualStyleBackColor = True
        '
        'chkDetall
        '
        Me.chkDetall.AutoSize = True
        Me.chkDetall.Checked = True
        Me.chkDetall.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDetall.Location = New System.Drawing.Point(16, 26)
        Me.chkDetall.Name = "chkDetall"
        Me.chkDetall.Size = New System.Drawing.Size(174, 17)
        Me.chkDetall.TabIndex = 0
        Me.chkDetall.Tag = "3010.002"
        Me.chkDetall.Text = "Mostrar amortitzacions x partida"
        Me.chkDetall.UseVisualStyleBackColor = True
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(199, 178)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(75, 31)
        Me.btnLlistar.TabIndex = 109
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Llistar"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(122, 150)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(86, 20)
        Me.DateTimePicker1.TabIndex = 111
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(2, 153)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 13)
        Me.Label16.TabIndex = 110
        Me.Label16.Tag = "8.016"
        Me.Label16.Text = "Data d'impressió"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAmortitzacioLlistat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 212)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLlistar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 250)
        Me.Name = "frmAmortitzacioLlistat"
        Me.Tag = "Llistat general{ES}Listado general"
        Me.Text = "Llistat general"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBaixesOcultar As System.Windows.Forms.CheckBox
    Friend WithEvents chkDetall As System.Windows.Forms.CheckBox
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
