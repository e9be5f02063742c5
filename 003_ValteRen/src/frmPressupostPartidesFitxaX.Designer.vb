<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPressupostPartidesFitxaX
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
        Me.btnTriaCodi = New System.Windows.Forms.Button()
        Me.lblEuro = New System.Windows.Forms.Label()
        Me.txtPreImport = New System.Windows.Forms.TextBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.txtPreCodi = New System.Windows.Forms.TextBox()
        Me.lblCodi = New System.Windows.Forms.Label()
        Me.txtParDesc = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.dgvPartides = New System.Windows.Forms.DataGridView()
        CType(Me.dgvPartides, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnTriaCodi
        '
        Me.btnTriaCodi.AutoSize = True
        Me.btnTriaCodi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCodi.Location = New System.Drawing.Point(234, 63)
        Me.btnTriaCodi.Name = "btnTriaCodi"
        Me.btnTriaCodi.Size = New System.Drawing.Size(30, 26)
        Me.btnTriaCodi.TabIndex = 37
        Me.btnTriaCodi.TabStop = False
        Me.btnTriaCodi.Text = "..."
        Me.btnTriaCodi.UseVisualStyleBackColor = True
        '
        'lblEuro
        '
        Me.lblEuro.AutoSize = True
        Me.lblEuro.ForeColor = System.Drawing.Color.Navy
        Me.lblEuro.Location = New System.Drawing.Point(202, 204)
        Me.lblEuro.Name = "lblEuro"
        Me.lblEuro.Size = New System.Drawing.Size(13, 13)
        Me.lblEuro.TabIndex = 35
        Me.lblEuro.Tag = ""
        Me.lblEuro.Text = "€"
        Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPreImport
        '
        Me.txtPreImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreImport.Location = New System.Drawing.Point(111, 200)
        Me.txtPreImport.MaxLength = 13
        Me.txtPreImport.Name = "txtPreImport"
        Me.txtPreImport.Size = New System.Drawing.Size(85, 21)
        Me.txtPreImport.TabIndex = 34
        Me.txtPreImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(365, 262)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 33
        Me.btnSortir.Tag = "Desar i sortir" & Global.Microsoft.VisualBasic.ChrW(123) & "ES" & Global.Microsoft.VisualBasic.ChrW(125) & "Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(25, 200)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(80, 13)
        Me.lblImport.TabIndex = 32
        Me.lblImport.Tag = "Import" & Global.Microsoft.VisualBasic.ChrW(123) & "ES" & Global.Microsoft.VisualBasic.ChrW(125) & "Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPreCodi
        '
        Me.txtPreCodi.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreCodi.Location = New System.Drawing.Point(111, 68)
        Me.txtPreCodi.MaxLength = 3
        Me.txtPreCodi.Name = "txtPreCodi"
        Me.txtPreCodi.Size = New System.Drawing.Size(117, 21)
        Me.txtPreCodi.TabIndex = 31
        Me.txtPreCodi.TabStop = False
        Me.txtPreCodi.Tag = "Import" & Global.Microsoft.VisualBasic.ChrW(123) & "ES" & Global.Microsoft.VisualBasic.ChrW(125) & "Importe"
        Me.txtPreCodi.Text = "123456789101121"
        '
        'lblCodi
        '
        Me.lblCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodi.ForeColor = System.Drawing.Color.Navy
        Me.lblCodi.Location = New System.Drawing.Point(33, 71)
        Me.lblCodi.Name = "lblCodi"
        Me.lblCodi.Size = New System.Drawing.Size(72, 13)
        Me.lblCodi.TabIndex = 30
        Me.lblCodi.Tag = "22"
        Me.lblCodi.Text = "Codi"
        Me.lblCodi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParDesc
        '
        Me.txtParDesc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParDesc.Location = New System.Drawing.Point(111, 100)
        Me.txtParDesc.MaxLength = 255
        Me.txtParDesc.Multiline = True
        Me.txtParDesc.Name = "txtParDesc"
        Me.txtParDesc.ReadOnly = True
        Me.txtParDesc.Size = New System.Drawing.Size(316, 94)
        Me.txtParDesc.TabIndex = 39
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(25, 103)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(80, 13)
        Me.lblDescripcio.TabIndex = 38
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvPartides
        '
        Me.dgvPartides.Name = "dgvPartides"
        Me.dgvPartides.Visible = False
        '
        'frmPressupostPartidesFitxaX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(475, 310)
        Me.Controls.Add(Me.txtParDesc)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.btnTriaCodi)
        Me.Controls.Add(Me.lblEuro)
        Me.Controls.Add(Me.txtPreImport)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.txtPreCodi)
        Me.Controls.Add(Me.lblCodi)
        Me.Controls.Add(Me.dgvPartides)
        Me.Name = "frmPressupostPartidesFitxaX"
        Me.Text = "frmPressupostPartidesFitxaX"
        CType(Me.dgvPartides, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaCodi As System.Windows.Forms.Button
    Friend WithEvents lblEuro As System.Windows.Forms.Label
    Friend WithEvents txtPreImport As System.Windows.Forms.TextBox
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents txtPreCodi As System.Windows.Forms.TextBox
    Friend WithEvents dgvPartides As System.Windows.Forms.DataGridView
    Friend WithEvents lblCodi As System.Windows.Forms.Label
    Friend WithEvents txtParDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
End Class
