<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalExerciciOberturaCentresdeCost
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
        Me.btnTots = New System.Windows.Forms.Button()
        Me.comboTots = New System.Windows.Forms.ComboBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.lblBarraProgrés = New System.Windows.Forms.Label()
        Me.lblValorActual = New System.Windows.Forms.Label()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnTots
        '
        Me.btnTots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTots.BackColor = System.Drawing.Color.LightSalmon
        Me.btnTots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTots.Location = New System.Drawing.Point(3, 509)
        Me.btnTots.Name = "btnTots"
        Me.btnTots.Size = New System.Drawing.Size(184, 38)
        Me.btnTots.TabIndex = 1
        Me.btnTots.Tag = "Assignar els centres seleccionats al tipus de traspàs :{ES}Asignar los centros se" &
    "leccionados al tipo de traspaso :"""
        Me.btnTots.Text = "Assignar els centres seleccionats al tipus de traspàs :"
        Me.btnTots.UseVisualStyleBackColor = False
        '
        'comboTots
        '
        Me.comboTots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboTots.FormattingEnabled = True
        Me.comboTots.Location = New System.Drawing.Point(193, 521)
        Me.comboTots.Name = "comboTots"
        Me.comboTots.Size = New System.Drawing.Size(403, 21)
        Me.comboTots.TabIndex = 2
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(690, 534)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(82, 32)
        Me.btnAcceptar.TabIndex = 23
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(3, 7)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(768, 499)
        Me.dgv1.TabIndex = 25
        '
        'lblBarraProgrés
        '
        Me.lblBarraProgrés.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblBarraProgrés.AutoSize = True
        Me.lblBarraProgrés.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBarraProgrés.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.lblBarraProgrés.Location = New System.Drawing.Point(83, 553)
        Me.lblBarraProgrés.Name = "lblBarraProgrés"
        Me.lblBarraProgrés.Size = New System.Drawing.Size(184, 16)
        Me.lblBarraProgrés.TabIndex = 26
        Me.lblBarraProgrés.Text = "                         "
        Me.lblBarraProgrés.Visible = False
        '
        'lblValorActual
        '
        Me.lblValorActual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblValorActual.AutoSize = True
        Me.lblValorActual.Location = New System.Drawing.Point(3, 553)
        Me.lblValorActual.Name = "lblValorActual"
        Me.lblValorActual.Size = New System.Drawing.Size(71, 13)
        Me.lblValorActual.TabIndex = 27
        Me.lblValorActual.Text = "lblValorActual"
        Me.lblValorActual.Visible = False
        '
        'frmFinalExerciciOberturaCentresdeCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 573)
        Me.Controls.Add(Me.lblValorActual)
        Me.Controls.Add(Me.lblBarraProgrés)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.comboTots)
        Me.Controls.Add(Me.btnTots)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmFinalExerciciOberturaCentresdeCost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "4413"
        Me.Text = "Selecció del tipus de traspàs dels Centres de Cost"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents btnTots As System.Windows.Forms.Button
    Friend WithEvents comboTots As System.Windows.Forms.ComboBox
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblBarraProgrés As System.Windows.Forms.Label
    Friend WithEvents lblValorActual As System.Windows.Forms.Label
End Class
