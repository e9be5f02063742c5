<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssignacioComptesEspecials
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
        Me.dgvTipus = New System.Windows.Forms.DataGridView()
        Me.dgvComptes = New System.Windows.Forms.DataGridView()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnNou = New System.Windows.Forms.Button()
        CType(Me.dgvTipus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvComptes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTipus
        '
        Me.dgvTipus.AllowDrop = True
        Me.dgvTipus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvTipus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTipus.Location = New System.Drawing.Point(0, 7)
        Me.dgvTipus.Name = "dgvTipus"
        Me.dgvTipus.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTipus.Size = New System.Drawing.Size(352, 355)
        Me.dgvTipus.TabIndex = 0
        '
        'dgvComptes
        '
        Me.dgvComptes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvComptes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComptes.Location = New System.Drawing.Point(358, 7)
        Me.dgvComptes.Name = "dgvComptes"
        Me.dgvComptes.Size = New System.Drawing.Size(423, 307)
        Me.dgvComptes.TabIndex = 1
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSortir.Location = New System.Drawing.Point(691, 321)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(90, 41)
        Me.btnSortir.TabIndex = 155
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "&Sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminar.Location = New System.Drawing.Point(580, 320)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(90, 29)
        Me.btnEliminar.TabIndex = 154
        Me.btnEliminar.Tag = "6"
        Me.btnEliminar.Text = "&Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnNou
        '
        Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNou.BackColor = System.Drawing.Color.White
        Me.btnNou.Location = New System.Drawing.Point(486, 320)
        Me.btnNou.Name = "btnNou"
        Me.btnNou.Size = New System.Drawing.Size(90, 29)
        Me.btnNou.TabIndex = 153
        Me.btnNou.Tag = "1038.122"
        Me.btnNou.Text = "Afegir compte"
        Me.btnNou.UseVisualStyleBackColor = False
        '
        'frmAssignacioComptesEspecials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 362)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnNou)
        Me.Controls.Add(Me.dgvComptes)
        Me.Controls.Add(Me.dgvTipus)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmAssignacioComptesEspecials"
        Me.Tag = "1058.501"
        Me.Text = "Assignació dels comptes especials"
        CType(Me.dgvTipus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvComptes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvTipus As System.Windows.Forms.DataGridView
    Friend WithEvents dgvComptes As System.Windows.Forms.DataGridView
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnNou As System.Windows.Forms.Button
End Class
