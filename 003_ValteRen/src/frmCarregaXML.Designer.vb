<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarregaXML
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCarregarFacturaE = New System.Windows.Forms.Button()
        Me.txtRutaFacturaE = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 105)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(776, 311)
        Me.DataGridView1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label1.Location = New System.Drawing.Point(12, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dades FacturaE XML"
        '
        'btnCarregarFacturaE
        '
        Me.btnCarregarFacturaE.Location = New System.Drawing.Point(593, 45)
        Me.btnCarregarFacturaE.Name = "btnCarregarFacturaE"
        Me.btnCarregarFacturaE.Size = New System.Drawing.Size(75, 23)
        Me.btnCarregarFacturaE.TabIndex = 2
        Me.btnCarregarFacturaE.Text = "Carregar"
        Me.btnCarregarFacturaE.UseVisualStyleBackColor = True
        '
        'txtRutaFacturaE
        '
        Me.txtRutaFacturaE.Location = New System.Drawing.Point(268, 48)
        Me.txtRutaFacturaE.Name = "txtRutaFacturaE"
        Me.txtRutaFacturaE.ReadOnly = True
        Me.txtRutaFacturaE.Size = New System.Drawing.Size(319, 20)
        Me.txtRutaFacturaE.TabIndex = 3
        '
        'frmCarregaXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.txtRutaFacturaE)
        Me.Controls.Add(Me.btnCarregarFacturaE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "frmCarregaXML"
        Me.Text = "frmCarregaXML"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCarregarFacturaE As Button
    Friend WithEvents txtRutaFacturaE As TextBox
End Class
