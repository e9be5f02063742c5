<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentsPredefParametres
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
        Me.gp1 = New System.Windows.Forms.GroupBox
        Me.lblA2 = New System.Windows.Forms.Label
        Me.lblA1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtA2 = New System.Windows.Forms.TextBox
        Me.txtA1 = New System.Windows.Forms.TextBox
        Me.gp2 = New System.Windows.Forms.GroupBox
        Me.lblN4 = New System.Windows.Forms.Label
        Me.lblN3 = New System.Windows.Forms.Label
        Me.lblN2 = New System.Windows.Forms.Label
        Me.lblN1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.label23 = New System.Windows.Forms.Label
        Me.txtN4 = New System.Windows.Forms.TextBox
        Me.txtN3 = New System.Windows.Forms.TextBox
        Me.txtN2 = New System.Windows.Forms.TextBox
        Me.txtN1 = New System.Windows.Forms.TextBox
        Me.lblAssentament = New System.Windows.Forms.Label
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.gp1.SuspendLayout()
        Me.gp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.lblA2)
        Me.gp1.Controls.Add(Me.lblA1)
        Me.gp1.Controls.Add(Me.Label6)
        Me.gp1.Controls.Add(Me.Label7)
        Me.gp1.Controls.Add(Me.txtA2)
        Me.gp1.Controls.Add(Me.txtA1)
        Me.gp1.Location = New System.Drawing.Point(12, 24)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(402, 113)
        Me.gp1.TabIndex = 0
        Me.gp1.TabStop = False
        Me.gp1.Tag = "1402.001"
        Me.gp1.Text = "Paràmetres de TEXT"
        '
        'lblA2
        '
        Me.lblA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA2.ForeColor = System.Drawing.Color.Navy
        Me.lblA2.Location = New System.Drawing.Point(52, 65)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(243, 15)
        Me.lblA2.TabIndex = 41
        Me.lblA2.Tag = ""
        Me.lblA2.Text = "lblA2"
        Me.lblA2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblA1
        '
        Me.lblA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA1.ForeColor = System.Drawing.Color.Navy
        Me.lblA1.Location = New System.Drawing.Point(52, 24)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(243, 15)
        Me.lblA1.TabIndex = 40
        Me.lblA1.Tag = ""
        Me.lblA1.Text = "lblA1"
        Me.lblA1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(21, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 12)
        Me.Label6.TabIndex = 39
        Me.Label6.Tag = ""
        Me.Label6.Text = "[a2]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(21, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 12)
        Me.Label7.TabIndex = 38
        Me.Label7.Tag = ""
        Me.Label7.Text = "[a1]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtA2
        '
        Me.txtA2.Location = New System.Drawing.Point(54, 83)
        Me.txtA2.Name = "txtA2"
        Me.txtA2.Size = New System.Drawing.Size(302, 20)
        Me.txtA2.TabIndex = 1
        '
        'txtA1
        '
        Me.txtA1.Location = New System.Drawing.Point(54, 42)
        Me.txtA1.Name = "txtA1"
        Me.txtA1.Size = New System.Drawing.Size(302, 20)
        Me.txtA1.TabIndex = 0
        '
        'gp2
        '
        Me.gp2.Controls.Add(Me.lblN4)
        Me.gp2.Controls.Add(Me.lblN3)
        Me.gp2.Controls.Add(Me.lblN2)
        Me.gp2.Controls.Add(Me.lblN1)
        Me.gp2.Controls.Add(Me.Label3)
        Me.gp2.Controls.Add(Me.Label2)
        Me.gp2.Controls.Add(Me.Label1)
        Me.gp2.Controls.Add(Me.label23)
        Me.gp2.Controls.Add(Me.txtN4)
        Me.gp2.Controls.Add(Me.txtN3)
        Me.gp2.Controls.Add(Me.txtN2)
        Me.gp2.Controls.Add(Me.txtN1)
        Me.gp2.Location = New System.Drawing.Point(12, 142)
        Me.gp2.Name = "gp2"
        Me.gp2.Size = New System.Drawing.Size(402, 127)
        Me.gp2.TabIndex = 1
        Me.gp2.TabStop = False
        Me.gp2.Tag = "1402.002"
        Me.gp2.Text = "Paràmetres de QUANTITAT"
        '
        'lblN4
        '
        Me.lblN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN4.ForeColor = System.Drawing.Color.Navy
        Me.lblN4.Location = New System.Drawing.Point(139, 100)
        Me.lblN4.Name = "lblN4"
        Me.lblN4.Size = New System.Drawing.Size(243, 15)
        Me.lblN4.TabIndex = 37
        Me.lblN4.Tag = ""
        Me.lblN4.Text = "lblN4"
        Me.lblN4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblN3
        '
        Me.lblN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN3.ForeColor = System.Drawing.Color.Navy
        Me.lblN3.Location = New System.Drawing.Point(139, 74)
        Me.lblN3.Name = "lblN3"
        Me.lblN3.Size = New System.Drawing.Size(243, 15)
        Me.lblN3.TabIndex = 36
        Me.lblN3.Tag = ""
        Me.lblN3.Text = "lblN3"
        Me.lblN3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblN2
        '
        Me.lblN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN2.ForeColor = System.Drawing.Color.Navy
        Me.lblN2.Location = New System.Drawing.Point(139, 48)
        Me.lblN2.Name = "lblN2"
        Me.lblN2.Size = New System.Drawing.Size(243, 15)
        Me.lblN2.TabIndex = 35
        Me.lblN2.Tag = ""
        Me.lblN2.Text = "lblN2"
        Me.lblN2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblN1
        '
        Me.lblN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblN1.ForeColor = System.Drawing.Color.Navy
        Me.lblN1.Location = New System.Drawing.Point(139, 22)
        Me.lblN1.Name = "lblN1"
        Me.lblN1.Size = New System.Drawing.Size(243, 15)
        Me.lblN1.TabIndex = 34
        Me.lblN1.Tag = ""
        Me.lblN1.Text = "lblN1"
        Me.lblN1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(22, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 12)
        Me.Label3.TabIndex = 33
        Me.Label3.Tag = ""
        Me.Label3.Text = "[n4]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(22, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 12)
        Me.Label2.TabIndex = 32
        Me.Label2.Tag = ""
        Me.Label2.Text = "[n3]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(22, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 12)
        Me.Label1.TabIndex = 31
        Me.Label1.Tag = ""
        Me.Label1.Text = "[n2]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label23
        '
        Me.label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label23.ForeColor = System.Drawing.Color.Navy
        Me.label23.Location = New System.Drawing.Point(22, 23)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(27, 12)
        Me.label23.TabIndex = 30
        Me.label23.Tag = ""
        Me.label23.Text = "[n1]"
        Me.label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtN4
        '
        Me.txtN4.Location = New System.Drawing.Point(55, 98)
        Me.txtN4.Name = "txtN4"
        Me.txtN4.Size = New System.Drawing.Size(78, 20)
        Me.txtN4.TabIndex = 3
        Me.txtN4.Text = "0"
        Me.txtN4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtN3
        '
        Me.txtN3.Location = New System.Drawing.Point(55, 72)
        Me.txtN3.Name = "txtN3"
        Me.txtN3.Size = New System.Drawing.Size(78, 20)
        Me.txtN3.TabIndex = 2
        Me.txtN3.Text = "0"
        Me.txtN3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtN2
        '
        Me.txtN2.Location = New System.Drawing.Point(55, 46)
        Me.txtN2.Name = "txtN2"
        Me.txtN2.Size = New System.Drawing.Size(78, 20)
        Me.txtN2.TabIndex = 1
        Me.txtN2.Text = "0"
        Me.txtN2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtN1
        '
        Me.txtN1.Location = New System.Drawing.Point(55, 19)
        Me.txtN1.Name = "txtN1"
        Me.txtN1.Size = New System.Drawing.Size(78, 20)
        Me.txtN1.TabIndex = 0
        Me.txtN1.Text = "0"
        Me.txtN1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAssentament
        '
        Me.lblAssentament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssentament.ForeColor = System.Drawing.Color.Navy
        Me.lblAssentament.Location = New System.Drawing.Point(9, 7)
        Me.lblAssentament.Name = "lblAssentament"
        Me.lblAssentament.Size = New System.Drawing.Size(243, 15)
        Me.lblAssentament.TabIndex = 41
        Me.lblAssentament.Tag = ""
        Me.lblAssentament.Text = "lblAssentament"
        Me.lblAssentament.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAcceptar
        '
        Me.btnAcceptar.BackColor = System.Drawing.Color.Lime
        Me.btnAcceptar.Location = New System.Drawing.Point(339, 275)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(75, 30)
        Me.btnAcceptar.TabIndex = 2
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'frmAssentamentsPredefParametres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 312)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblAssentament)
        Me.Controls.Add(Me.gp2)
        Me.Controls.Add(Me.gp1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(450, 350)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(450, 350)
        Me.Name = "frmAssentamentsPredefParametres"
        Me.Tag = "1400"
        Me.Text = "Assentaments predefinits"
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.gp2.ResumeLayout(False)
        Me.gp2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents gp2 As System.Windows.Forms.GroupBox
    Friend WithEvents label23 As System.Windows.Forms.Label
    Friend WithEvents txtN4 As System.Windows.Forms.TextBox
    Friend WithEvents txtN3 As System.Windows.Forms.TextBox
    Friend WithEvents txtN2 As System.Windows.Forms.TextBox
    Friend WithEvents txtN1 As System.Windows.Forms.TextBox
    Friend WithEvents lblN4 As System.Windows.Forms.Label
    Friend WithEvents lblN3 As System.Windows.Forms.Label
    Friend WithEvents lblN2 As System.Windows.Forms.Label
    Friend WithEvents lblN1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblA2 As System.Windows.Forms.Label
    Friend WithEvents lblA1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtA2 As System.Windows.Forms.TextBox
    Friend WithEvents txtA1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAssentament As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
End Class
