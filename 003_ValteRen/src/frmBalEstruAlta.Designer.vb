<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalEstruAlta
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
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.txtEstrCapDescripció = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEstrCapId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.groupOpcions = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optImportar = New System.Windows.Forms.RadioButton()
        Me.optBuida = New System.Windows.Forms.RadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupOpcions.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv
        '
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(6, 73)
        Me.dgv.Name = "dgv"
        Me.dgv.Size = New System.Drawing.Size(344, 278)
        Me.dgv.TabIndex = 117
        '
        'txtEstrCapDescripció
        '
        Me.txtEstrCapDescripció.Location = New System.Drawing.Point(90, 31)
        Me.txtEstrCapDescripció.MaxLength = 30
        Me.txtEstrCapDescripció.Name = "txtEstrCapDescripció"
        Me.txtEstrCapDescripció.Size = New System.Drawing.Size(241, 20)
        Me.txtEstrCapDescripció.TabIndex = 119
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 17)
        Me.Label4.TabIndex = 118
        Me.Label4.Tag = "10"
        Me.Label4.Text = "Descripció"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEstrCapId
        '
        Me.txtEstrCapId.Location = New System.Drawing.Point(90, 5)
        Me.txtEstrCapId.MaxLength = 40
        Me.txtEstrCapId.Name = "txtEstrCapId"
        Me.txtEstrCapId.Size = New System.Drawing.Size(42, 20)
        Me.txtEstrCapId.TabIndex = 121
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 120
        Me.Label1.Tag = "7"
        Me.Label1.Text = "Número"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'groupOpcions
        '
        Me.groupOpcions.Controls.Add(Me.Panel1)
        Me.groupOpcions.Controls.Add(Me.optImportar)
        Me.groupOpcions.Controls.Add(Me.optBuida)
        Me.groupOpcions.Controls.Add(Me.dgv)
        Me.groupOpcions.Location = New System.Drawing.Point(15, 93)
        Me.groupOpcions.Name = "groupOpcions"
        Me.groupOpcions.Size = New System.Drawing.Size(356, 357)
        Me.groupOpcions.TabIndex = 122
        Me.groupOpcions.TabStop = False
        Me.groupOpcions.Tag = "6110"
        Me.groupOpcions.Text = "Opcions"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(4, 43)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(345, 3)
        Me.Panel1.TabIndex = 120
        '
        'optImportar
        '
        Me.optImportar.AutoSize = True
        Me.optImportar.Location = New System.Drawing.Point(13, 53)
        Me.optImportar.Name = "optImportar"
        Me.optImportar.Size = New System.Drawing.Size(173, 17)
        Me.optImportar.TabIndex = 119
        Me.optImportar.Tag = "3400.102"
        Me.optImportar.Text = "Importar una estructura existent"
        Me.optImportar.UseVisualStyleBackColor = True
        '
        'optBuida
        '
        Me.optBuida.AutoSize = True
        Me.optBuida.Checked = True
        Me.optBuida.Location = New System.Drawing.Point(13, 19)
        Me.optBuida.Name = "optBuida"
        Me.optBuida.Size = New System.Drawing.Size(150, 17)
        Me.optBuida.TabIndex = 118
        Me.optBuida.TabStop = True
        Me.optBuida.Tag = "3400.101"
        Me.optBuida.Text = "Crear una estructura buida"
        Me.optBuida.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(214, 57)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 30)
        Me.btnCancelar.TabIndex = 153
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(296, 57)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 30)
        Me.btnAcceptar.TabIndex = 152
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'frmBalEstruAlta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 462)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.groupOpcions)
        Me.Controls.Add(Me.txtEstrCapId)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtEstrCapDescripció)
        Me.Controls.Add(Me.Label4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 500)
        Me.Name = "frmBalEstruAlta"
        Me.Tag = "3400.1"
        Me.Text = "Nova Estructura de Balanç"
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupOpcions.ResumeLayout(False)
        Me.groupOpcions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv As DataGridView
    Friend WithEvents txtEstrCapDescripció As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtEstrCapId As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents groupOpcions As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents optImportar As RadioButton
    Friend WithEvents optBuida As RadioButton
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAcceptar As Button
End Class
