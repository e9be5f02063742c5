<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCAgent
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
        Me.btnSortir = New System.Windows.Forms.Button
        Me.txtAgNom = New System.Windows.Forms.TextBox
        Me.lblNom = New System.Windows.Forms.Label
        Me.txtAgCodi = New System.Windows.Forms.TextBox
        Me.lblTipPalId = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(235, 73)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 37
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'txtAgNom
        '
        Me.txtAgNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgNom.Location = New System.Drawing.Point(84, 39)
        Me.txtAgNom.MaxLength = 30
        Me.txtAgNom.Name = "txtAgNom"
        Me.txtAgNom.Size = New System.Drawing.Size(218, 21)
        Me.txtAgNom.TabIndex = 36
        Me.txtAgNom.Text = "123456789012345678901234567890"
        '
        'lblNom
        '
        Me.lblNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNom.ForeColor = System.Drawing.Color.Navy
        Me.lblNom.Location = New System.Drawing.Point(25, 42)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(53, 13)
        Me.lblNom.TabIndex = 35
        Me.lblNom.Tag = "29"
        Me.lblNom.Text = "Nom"
        Me.lblNom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgCodi
        '
        Me.txtAgCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgCodi.Location = New System.Drawing.Point(84, 12)
        Me.txtAgCodi.MaxLength = 9
        Me.txtAgCodi.Name = "txtAgCodi"
        Me.txtAgCodi.ReadOnly = True
        Me.txtAgCodi.Size = New System.Drawing.Size(71, 21)
        Me.txtAgCodi.TabIndex = 34
        Me.txtAgCodi.TabStop = False
        Me.txtAgCodi.Text = "123456789"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(6, 15)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 33
        Me.lblTipPalId.Tag = "22"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAgent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 121)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.txtAgNom)
        Me.Controls.Add(Me.lblNom)
        Me.Controls.Add(Me.txtAgCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgent"
        Me.Tag = "Agent{ES}Agente"
        Me.Text = "Agent"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents txtAgNom As System.Windows.Forms.TextBox
    Friend WithEvents lblNom As System.Windows.Forms.Label
    Friend WithEvents txtAgCodi As System.Windows.Forms.TextBox
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
End Class
