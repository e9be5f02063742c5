<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTeclesDeFuncióHelp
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.colTecla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescripció = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSortir = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTecla, Me.colDescripció})
        Me.dgv1.Location = New System.Drawing.Point(12, 12)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.Size = New System.Drawing.Size(460, 290)
        Me.dgv1.TabIndex = 0
        '
        'colTecla
        '
        Me.colTecla.HeaderText = "Tecla"
        Me.colTecla.Name = "colTecla"
        Me.colTecla.ReadOnly = True
        Me.colTecla.Width = 50
        '
        'colDescripció
        '
        Me.colDescripció.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescripció.HeaderText = "Descripció"
        Me.colDescripció.MaxInputLength = 255
        Me.colDescripció.Name = "colDescripció"
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSortir.Location = New System.Drawing.Point(374, 312)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 2
        Me.btnSortir.Tag = "Sortir{ES}Salir"
        Me.btnSortir.Text = "Sortir"
        '
        'frmTeclesDeFuncióHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnSortir
        Me.ClientSize = New System.Drawing.Size(484, 360)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnSortir)
        Me.Name = "frmTeclesDeFuncióHelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Tecles de Funció ( F2 - F12 ){ES}Teclas de Función ( F2 - F12 )"
        Me.Text = "Tecles de Funció ( F2 - F12 )"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents colTecla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescripció As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSortir As System.Windows.Forms.Button

End Class
