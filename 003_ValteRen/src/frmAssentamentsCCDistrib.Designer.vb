<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentsCCDistrib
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
        Me.txtTotalDistribuir = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFaltaImp = New System.Windows.Forms.TextBox()
        Me.txtFaltaPerc = New System.Windows.Forms.TextBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnQuadrar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTotalDistribuir
        '
        Me.txtTotalDistribuir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalDistribuir.Location = New System.Drawing.Point(1114, 12)
        Me.txtTotalDistribuir.Name = "txtTotalDistribuir"
        Me.txtTotalDistribuir.ReadOnly = True
        Me.txtTotalDistribuir.Size = New System.Drawing.Size(101, 20)
        Me.txtTotalDistribuir.TabIndex = 0
        Me.txtTotalDistribuir.TabStop = False
        Me.txtTotalDistribuir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(1013, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "1370.01"
        Me.Label1.Text = "Total a distribuir :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.dgv1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(1013, 287)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.TabIndex = 4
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
        Me.txtFaltaImp.TabIndex = 3
        Me.txtFaltaImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFaltaPerc
        '
        Me.txtFaltaPerc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFaltaPerc.Location = New System.Drawing.Point(1221, 287)
        Me.txtFaltaPerc.Name = "txtFaltaPerc"
        Me.txtFaltaPerc.Size = New System.Drawing.Size(50, 20)
        Me.txtFaltaPerc.TabIndex = 5
        Me.txtFaltaPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(1230, 328)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(86, 34)
        Me.btnAcceptar.TabIndex = 101
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnQuadrar
        '
        Me.btnQuadrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnQuadrar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnQuadrar.Location = New System.Drawing.Point(1114, 310)
        Me.btnQuadrar.Name = "btnQuadrar"
        Me.btnQuadrar.Size = New System.Drawing.Size(107, 22)
        Me.btnQuadrar.TabIndex = 102
        Me.btnQuadrar.Tag = "Quadrar imports{ES}Cuadrar importes"
        Me.btnQuadrar.Text = "Quadrar imports"
        Me.btnQuadrar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1277, 290)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 103
        Me.Label3.Text = "%"
        '
        'frmAssentamentsCCDistrib
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1318, 362)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnQuadrar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtFaltaPerc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFaltaImp)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotalDistribuir)
        Me.MinimumSize = New System.Drawing.Size(900, 400)
        Me.Name = "frmAssentamentsCCDistrib"
        Me.Tag = "1370"
        Me.Text = "Distribució entre centres de cost"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtTotalDistribuir As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents txtFaltaImp As TextBox
    Friend WithEvents txtFaltaPerc As TextBox
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents btnQuadrar As Button
    Friend WithEvents Label3 As Label
End Class
