<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeleccionaPartida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeleccionaPartida))
        Me.lblAvís = New System.Windows.Forms.Label()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.txtParDesc = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.txtParCodi = New System.Windows.Forms.TextBox()
        Me.lblTipPalId = New System.Windows.Forms.Label()
        Me.btnTriaCodi = New System.Windows.Forms.Button()
        Me.dgvPartides = New System.Windows.Forms.DataGridView()
        CType(Me.dgvPartides, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAvís
        '
        Me.lblAvís.Location = New System.Drawing.Point(133, 9)
        Me.lblAvís.Name = "lblAvís"
        Me.lblAvís.Size = New System.Drawing.Size(222, 38)
        Me.lblAvís.TabIndex = 22
        Me.lblAvís.Text = "avís"
        Me.lblAvís.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(296, 170)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 27
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'txtParDesc
        '
        Me.txtParDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDesc.Location = New System.Drawing.Point(117, 89)
        Me.txtParDesc.MaxLength = 255
        Me.txtParDesc.Multiline = True
        Me.txtParDesc.Name = "txtParDesc"
        Me.txtParDesc.ReadOnly = True
        Me.txtParDesc.Size = New System.Drawing.Size(173, 53)
        Me.txtParDesc.TabIndex = 26
        Me.txtParDesc.Text = "12345678901234567890"
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(31, 92)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(80, 13)
        Me.lblDescripcio.TabIndex = 25
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParCodi
        '
        Me.txtParCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParCodi.Location = New System.Drawing.Point(117, 62)
        Me.txtParCodi.MaxLength = 3
        Me.txtParCodi.Name = "txtParCodi"
        Me.txtParCodi.ReadOnly = True
        Me.txtParCodi.Size = New System.Drawing.Size(37, 21)
        Me.txtParCodi.TabIndex = 24
        Me.txtParCodi.TabStop = False
        Me.txtParCodi.Text = "123"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(39, 65)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 23
        Me.lblTipPalId.Tag = "22"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaCodi
        '
        Me.btnTriaCodi.AutoSize = True
        Me.btnTriaCodi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCodi.Image = CType(resources.GetObject("btnTriaCodi.Image"), System.Drawing.Image)
        Me.btnTriaCodi.Location = New System.Drawing.Point(160, 62)
        Me.btnTriaCodi.Name = "btnTriaCodi"
        Me.btnTriaCodi.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCodi.TabIndex = 28
        Me.btnTriaCodi.TabStop = False
        Me.btnTriaCodi.UseVisualStyleBackColor = True
        '
        'dgvPartides
        '
        Me.dgvPartides.AllowUserToAddRows = False
        Me.dgvPartides.Location = New System.Drawing.Point(296, 62)
        Me.dgvPartides.Name = "dgvPartides"
        Me.dgvPartides.ReadOnly = True
        Me.dgvPartides.Size = New System.Drawing.Size(136, 100)
        Me.dgvPartides.TabIndex = 29
        '
        'frmSeleccionaPartida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 228)
        Me.Controls.Add(Me.btnTriaCodi)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.txtParDesc)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.txtParCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.Controls.Add(Me.lblAvís)
        Me.Controls.Add(Me.dgvPartides)
        Me.Name = "frmSeleccionaPartida"
        Me.Text = "frmSeleccionaPartida"
        CType(Me.dgvPartides, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAvís As Label
    Friend WithEvents btnSortir As Button
    Friend WithEvents txtParDesc As TextBox
    Friend WithEvents lblDescripcio As Label
    Friend WithEvents txtParCodi As TextBox
    Friend WithEvents lblTipPalId As Label
    Friend WithEvents btnTriaCodi As Button
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents dgvPartides As DataGridView
End Class
