<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartidesFitxa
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtParDesc = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.txtParCodi = New System.Windows.Forms.TextBox()
        Me.lblTipPalId = New System.Windows.Forms.Label()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtParDesc
        '
        Me.txtParDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDesc.Location = New System.Drawing.Point(91, 55)
        Me.txtParDesc.MaxLength = 255
        Me.txtParDesc.Multiline = True
        Me.txtParDesc.Name = "txtParDesc"
        Me.txtParDesc.Size = New System.Drawing.Size(213, 79)
        Me.txtParDesc.TabIndex = 7
        Me.txtParDesc.Text = "12345678901234567890"
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(5, 58)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(80, 13)
        Me.lblDescripcio.TabIndex = 6
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParCodi
        '
        Me.txtParCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParCodi.Location = New System.Drawing.Point(91, 28)
        Me.txtParCodi.MaxLength = 15
        Me.txtParCodi.Name = "txtParCodi"
        Me.txtParCodi.ReadOnly = True
        Me.txtParCodi.Size = New System.Drawing.Size(113, 21)
        Me.txtParCodi.TabIndex = 5
        Me.txtParCodi.TabStop = False
        Me.txtParCodi.Text = "12345678910123"
        '
        'lblTipPalId
        '
        Me.lblTipPalId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipPalId.ForeColor = System.Drawing.Color.Navy
        Me.lblTipPalId.Location = New System.Drawing.Point(13, 31)
        Me.lblTipPalId.Name = "lblTipPalId"
        Me.lblTipPalId.Size = New System.Drawing.Size(72, 13)
        Me.lblTipPalId.TabIndex = 4
        Me.lblTipPalId.Tag = "22"
        Me.lblTipPalId.Text = "Codi"
        Me.lblTipPalId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(353, 192)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 9
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'frmPartidesFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 240)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.txtParDesc)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.txtParCodi)
        Me.Controls.Add(Me.lblTipPalId)
        Me.Name = "frmPartidesFitxa"
        Me.Text = "frmPartidesFitxa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtParDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents txtParCodi As System.Windows.Forms.TextBox
    Friend WithEvents lblTipPalId As System.Windows.Forms.Label
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents dgvPartides As System.Windows.Forms.DataGridView

End Class
