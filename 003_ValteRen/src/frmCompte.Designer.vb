<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompte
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
        Me.chkCostos = New System.Windows.Forms.CheckBox
        Me.lblPGC = New System.Windows.Forms.Label
        Me.lblDescripcióPGC = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtComNif = New System.Windows.Forms.TextBox
        Me.txtComDescripció = New System.Windows.Forms.TextBox
        Me.txtComCodi = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtComObservacions = New System.Windows.Forms.TextBox
        Me.btnSortir = New System.Windows.Forms.Button
        Me.btnConsultaPGCAssignació = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkCostos
        '
        Me.chkCostos.AutoSize = True
        Me.chkCostos.Enabled = False
        Me.chkCostos.ForeColor = System.Drawing.Color.Navy
        Me.chkCostos.Location = New System.Drawing.Point(466, 14)
        Me.chkCostos.Name = "chkCostos"
        Me.chkCostos.Size = New System.Drawing.Size(109, 17)
        Me.chkCostos.TabIndex = 42
        Me.chkCostos.Tag = "3020.001"
        Me.chkCostos.Text = "Control de Costos"
        Me.chkCostos.UseVisualStyleBackColor = True
        '
        'lblPGC
        '
        Me.lblPGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblPGC.Location = New System.Drawing.Point(7, 61)
        Me.lblPGC.Name = "lblPGC"
        Me.lblPGC.Size = New System.Drawing.Size(87, 14)
        Me.lblPGC.TabIndex = 41
        Me.lblPGC.Tag = ""
        Me.lblPGC.Text = "PGC"
        Me.lblPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescripcióPGC
        '
        Me.lblDescripcióPGC.AutoSize = True
        Me.lblDescripcióPGC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcióPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblDescripcióPGC.Location = New System.Drawing.Point(92, 61)
        Me.lblDescripcióPGC.Name = "lblDescripcióPGC"
        Me.lblDescripcióPGC.Size = New System.Drawing.Size(98, 14)
        Me.lblDescripcióPGC.TabIndex = 40
        Me.lblDescripcióPGC.Tag = "10.001"
        Me.lblDescripcióPGC.Text = "DescripcióPGC"
        Me.lblDescripcióPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(47, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 14)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "NIF"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtComNif
        '
        Me.txtComNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComNif.Location = New System.Drawing.Point(95, 139)
        Me.txtComNif.MaxLength = 15
        Me.txtComNif.Name = "txtComNif"
        Me.txtComNif.Size = New System.Drawing.Size(115, 20)
        Me.txtComNif.TabIndex = 38
        Me.txtComNif.Text = "123456789012345"
        '
        'txtComDescripció
        '
        Me.txtComDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComDescripció.Location = New System.Drawing.Point(95, 38)
        Me.txtComDescripció.MaxLength = 40
        Me.txtComDescripció.Name = "txtComDescripció"
        Me.txtComDescripció.Size = New System.Drawing.Size(289, 20)
        Me.txtComDescripció.TabIndex = 37
        Me.txtComDescripció.Tag = ""
        Me.txtComDescripció.Text = "1234567890123456789012345678901234567890"
        '
        'txtComCodi
        '
        Me.txtComCodi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComCodi.Location = New System.Drawing.Point(95, 12)
        Me.txtComCodi.MaxLength = 9
        Me.txtComCodi.Name = "txtComCodi"
        Me.txtComCodi.ReadOnly = True
        Me.txtComCodi.Size = New System.Drawing.Size(73, 20)
        Me.txtComCodi.TabIndex = 36
        Me.txtComCodi.Text = "123456789"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(18, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Tag = "22"
        Me.Label9.Text = "Codi"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(1, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Tag = "82"
        Me.Label8.Text = "Observacions"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Tag = "10.001"
        Me.Label5.Text = "Descripció"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComObservacions
        '
        Me.txtComObservacions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComObservacions.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComObservacions.Location = New System.Drawing.Point(95, 90)
        Me.txtComObservacions.MaxLength = 200
        Me.txtComObservacions.Multiline = True
        Me.txtComObservacions.Name = "txtComObservacions"
        Me.txtComObservacions.Size = New System.Drawing.Size(477, 43)
        Me.txtComObservacions.TabIndex = 32
        '
        'btnSortir
        '
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(477, 156)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 43
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'btnConsultaPGCAssignació
        '
        Me.btnConsultaPGCAssignació.BackColor = System.Drawing.Color.LightBlue
        Me.btnConsultaPGCAssignació.Location = New System.Drawing.Point(12, 165)
        Me.btnConsultaPGCAssignació.Name = "btnConsultaPGCAssignació"
        Me.btnConsultaPGCAssignació.Size = New System.Drawing.Size(202, 34)
        Me.btnConsultaPGCAssignació.TabIndex = 44
        Me.btnConsultaPGCAssignació.Tag = "3020.202"
        Me.btnConsultaPGCAssignació.Text = "Consultar l'assignació als models oficials dels comptes anuals"
        Me.btnConsultaPGCAssignació.UseVisualStyleBackColor = False
        '
        'frmCompte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 203)
        Me.Controls.Add(Me.btnConsultaPGCAssignació)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.chkCostos)
        Me.Controls.Add(Me.lblPGC)
        Me.Controls.Add(Me.lblDescripcióPGC)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtComNif)
        Me.Controls.Add(Me.txtComDescripció)
        Me.Controls.Add(Me.txtComCodi)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtComObservacions)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(604, 241)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(604, 241)
        Me.Name = "frmCompte"
        Me.Tag = "3020"
        Me.Text = "Fitxa de Compte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkCostos As System.Windows.Forms.CheckBox
    Friend WithEvents lblPGC As System.Windows.Forms.Label
    Friend WithEvents lblDescripcióPGC As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtComNif As System.Windows.Forms.TextBox
    Friend WithEvents txtComDescripció As System.Windows.Forms.TextBox
    Friend WithEvents txtComCodi As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtComObservacions As System.Windows.Forms.TextBox
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents btnConsultaPGCAssignació As System.Windows.Forms.Button
End Class
