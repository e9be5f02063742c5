<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCentre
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
    Me.chkBloquejat = New System.Windows.Forms.CheckBox()
    Me.txtCenCodi = New System.Windows.Forms.TextBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtCenDescripció = New System.Windows.Forms.TextBox()
    Me.btnSortir = New System.Windows.Forms.Button()
    Me.dgv1 = New System.Windows.Forms.DataGridView()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtSaldo = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'chkBloquejat
    '
    Me.chkBloquejat.AutoSize = True
    Me.chkBloquejat.Location = New System.Drawing.Point(319, 7)
    Me.chkBloquejat.Name = "chkBloquejat"
    Me.chkBloquejat.Size = New System.Drawing.Size(123, 17)
    Me.chkBloquejat.TabIndex = 35
    Me.chkBloquejat.Tag = "3100.101"
    Me.chkBloquejat.Text = "Bloquejar moviments"
    Me.chkBloquejat.UseVisualStyleBackColor = True
    '
    'txtCenCodi
    '
    Me.txtCenCodi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCenCodi.Location = New System.Drawing.Point(82, 4)
    Me.txtCenCodi.MaxLength = 9
    Me.txtCenCodi.Name = "txtCenCodi"
    Me.txtCenCodi.ReadOnly = True
    Me.txtCenCodi.Size = New System.Drawing.Size(73, 20)
    Me.txtCenCodi.TabIndex = 34
    Me.txtCenCodi.Text = "123456789"
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(5, 7)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(76, 13)
    Me.Label9.TabIndex = 33
    Me.Label9.Tag = "22"
    Me.Label9.Text = "Codi"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(2, 33)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(79, 13)
    Me.Label5.TabIndex = 32
    Me.Label5.Tag = "10.001"
    Me.Label5.Text = "Descripció"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtCenDescripció
    '
    Me.txtCenDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCenDescripció.Location = New System.Drawing.Point(82, 30)
    Me.txtCenDescripció.MaxLength = 40
    Me.txtCenDescripció.Name = "txtCenDescripció"
    Me.txtCenDescripció.Size = New System.Drawing.Size(289, 20)
    Me.txtCenDescripció.TabIndex = 36
    Me.txtCenDescripció.Tag = ""
    Me.txtCenDescripció.Text = "1234567890123456789012345678901234567890"
    '
    'btnSortir
    '
    Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
    Me.btnSortir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    Me.btnSortir.Location = New System.Drawing.Point(464, 33)
    Me.btnSortir.Name = "btnSortir"
    Me.btnSortir.Size = New System.Drawing.Size(108, 35)
    Me.btnSortir.TabIndex = 38
    Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
    Me.btnSortir.Text = "Desar i sortir"
    Me.btnSortir.UseVisualStyleBackColor = False
    '
    'dgv1
    '
    Me.dgv1.AllowUserToAddRows = False
    Me.dgv1.AllowUserToDeleteRows = False
    Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgv1.Location = New System.Drawing.Point(12, 89)
    Me.dgv1.MultiSelect = False
    Me.dgv1.Name = "dgv1"
    Me.dgv1.RowHeadersWidth = 25
    Me.dgv1.RowTemplate.Height = 18
    Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgv1.Size = New System.Drawing.Size(560, 261)
    Me.dgv1.TabIndex = 113
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(12, 73)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(79, 13)
    Me.Label1.TabIndex = 114
    Me.Label1.Tag = "Subcomptes :{ES}Subcuentas :"
    Me.Label1.Text = "Subcomptes :"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtSaldo
    '
    Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
    Me.txtSaldo.Location = New System.Drawing.Point(82, 56)
    Me.txtSaldo.MaxLength = 12
    Me.txtSaldo.Name = "txtSaldo"
    Me.txtSaldo.ReadOnly = True
    Me.txtSaldo.Size = New System.Drawing.Size(93, 20)
    Me.txtSaldo.TabIndex = 116
    Me.txtSaldo.TabStop = False
    Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(5, 59)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(76, 13)
    Me.Label2.TabIndex = 115
    Me.Label2.Tag = "25"
    Me.Label2.Text = "Saldo"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'frmCentre
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(584, 362)
    Me.Controls.Add(Me.txtSaldo)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.dgv1)
    Me.Controls.Add(Me.btnSortir)
    Me.Controls.Add(Me.txtCenDescripció)
    Me.Controls.Add(Me.chkBloquejat)
    Me.Controls.Add(Me.txtCenCodi)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label5)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(600, 400)
    Me.Name = "frmCentre"
    Me.Tag = "Centre de cost{ES}Centro de coste"
    Me.Text = "Centre de cost"
    CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents chkBloquejat As System.Windows.Forms.CheckBox
  Friend WithEvents txtCenCodi As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtCenDescripció As System.Windows.Forms.TextBox
  Friend WithEvents btnSortir As System.Windows.Forms.Button
  Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtSaldo As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
