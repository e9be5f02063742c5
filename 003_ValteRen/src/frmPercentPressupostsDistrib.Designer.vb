<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPercentPressupostsDistrib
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
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotalDistribuir = New System.Windows.Forms.TextBox()
        Me.btnQuadrar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.txtFaltaPerc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFaltaImp = New System.Windows.Forms.TextBox()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(6, 44)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.Size = New System.Drawing.Size(1300, 237)
        Me.dgv1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(1013, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Tag = "1370.01"
        Me.Label1.Text = "Total a distribuir :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotalDistribuir
        '
        Me.txtTotalDistribuir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalDistribuir.Location = New System.Drawing.Point(1114, 12)
        Me.txtTotalDistribuir.Name = "txtTotalDistribuir"
        Me.txtTotalDistribuir.ReadOnly = True
        Me.txtTotalDistribuir.Size = New System.Drawing.Size(101, 20)
        Me.txtTotalDistribuir.TabIndex = 4
        Me.txtTotalDistribuir.TabStop = False
        Me.txtTotalDistribuir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnQuadrar
        '
        Me.btnQuadrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuadrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnQuadrar.Location = New System.Drawing.Point(1114, 310)
        Me.btnQuadrar.Name = "btnQuadrar"
        Me.btnQuadrar.Size = New System.Drawing.Size(107, 22)
        Me.btnQuadrar.TabIndex = 107
        Me.btnQuadrar.Tag = "Quadrar imports{ES}Cuadrar importes"
        Me.btnQuadrar.Text = "Quadrar imports"
        Me.btnQuadrar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(1230, 328)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(86, 34)
        Me.btnAcceptar.TabIndex = 106
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'txtFaltaPerc
        '
        Me.txtFaltaPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaltaPerc.Location = New System.Drawing.Point(1221, 287)
        Me.txtFaltaPerc.Name = "txtFaltaPerc"
        Me.txtFaltaPerc.Size = New System.Drawing.Size(50, 20)
        Me.txtFaltaPerc.TabIndex = 105
        Me.txtFaltaPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(1013, 287)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.TabIndex = 104
        Me.Label2.Tag = "1370.02"
        Me.Label2.Text = "Falta per distribuir :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFaltaImp
        '
        Me.txtFaltaImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaltaImp.Location = New System.Drawing.Point(1114, 287)
        Me.txtFaltaImp.Name = "txtFaltaImp"
        Me.txtFaltaImp.Size = New System.Drawing.Size(101, 20)
        Me.txtFaltaImp.TabIndex = 103
        Me.txtFaltaImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmPercentPressupostsDistrib
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1318, 362)
        Me.Controls.Add(Me.btnQuadrar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtFaltaPerc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFaltaImp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalDistribuir)
        Me.Controls.Add(Me.dgv1)
        Me.Name = "frmPercentPressupostsDistrib"
        Me.Text = "frmPercentPressupostsDistrib"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotalDistribuir As System.Windows.Forms.TextBox
    Friend WithEvents btnQuadrar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents txtFaltaPerc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFaltaImp As System.Windows.Forms.TextBox
End Class
