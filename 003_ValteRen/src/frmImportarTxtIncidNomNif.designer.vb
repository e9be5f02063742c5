<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarTxtIncidNomNif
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
        Me.grpOpcions = New System.Windows.Forms.GroupBox
        Me.opt3 = New System.Windows.Forms.RadioButton
        Me.opt2 = New System.Windows.Forms.RadioButton
        Me.opt1 = New System.Windows.Forms.RadioButton
        Me.opt0 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNif0 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCodi0 = New System.Windows.Forms.TextBox
        Me.txtDescripció0 = New System.Windows.Forms.TextBox
        Me.txtDescripció1 = New System.Windows.Forms.TextBox
        Me.txtCodi1 = New System.Windows.Forms.TextBox
        Me.txtNif1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescripcióDF = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpOpcions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOpcions
        '
        Me.grpOpcions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpOpcions.Controls.Add(Me.opt3)
        Me.grpOpcions.Controls.Add(Me.opt2)
        Me.grpOpcions.Controls.Add(Me.opt1)
        Me.grpOpcions.Controls.Add(Me.opt0)
        Me.grpOpcions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOpcions.Location = New System.Drawing.Point(12, 159)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(483, 106)
        Me.grpOpcions.TabIndex = 5
        Me.grpOpcions.TabStop = False
        Me.grpOpcions.Tag = "1057.14"
        Me.grpOpcions.Text = "Resolució "
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt3.Location = New System.Drawing.Point(11, 79)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(172, 17)
        Me.opt3.TabIndex = 4
        Me.opt3.TabStop = True
        Me.opt3.Tag = "1057.144"
        Me.opt3.Text = "Cancelar el procés d'importació"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt2.Location = New System.Drawing.Point(11, 59)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(331, 17)
        Me.opt2.TabIndex = 2
        Me.opt2.TabStop = True
        Me.opt2.Tag = "1057.143"
        Me.opt2.Text = "Continuar el procés ignorant aquesta i totes les noves diferències"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt1.Location = New System.Drawing.Point(11, 38)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(279, 17)
        Me.opt1.TabIndex = 1
        Me.opt1.TabStop = True
        Me.opt1.Tag = "1057.142"
        Me.opt1.Text = "Mantenir el compte tal com està, ignorant la diferència"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt0.Location = New System.Drawing.Point(11, 17)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(226, 17)
        Me.opt0.TabIndex = 0
        Me.opt0.TabStop = True
        Me.opt0.Tag = "1057.141"
        Me.opt0.Text = "Actualitzar el compte amb les noves dades"
        Me.opt0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "1057.132"
        Me.Label1.Text = "Informació del Pla de Comptes :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Tag = "1057.133"
        Me.Label2.Text = "Informació a importar :"
        '
        'txtNif0
        '
        Me.txtNif0.Location = New System.Drawing.Point(466, 23)
        Me.txtNif0.Name = "txtNif0"
        Me.txtNif0.ReadOnly = True
        Me.txtNif0.Size = New System.Drawing.Size(168, 20)
        Me.txtNif0.TabIndex = 9
        Me.txtNif0.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(407, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "121.001"
        Me.Label3.Text = "NIF :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCodi0
        '
        Me.txtCodi0.Location = New System.Drawing.Point(18, 26)
        Me.txtCodi0.Name = "txtCodi0"
        Me.txtCodi0.ReadOnly = True
        Me.txtCodi0.Size = New System.Drawing.Size(93, 20)
        Me.txtCodi0.TabIndex = 10
        Me.txtCodi0.TabStop = False
        '
        'txtDescripció0
        '
        Me.txtDescripció0.Location = New System.Drawing.Point(117, 26)
        Me.txtDescripció0.Name = "txtDescripció0"
        Me.txtDescripció0.ReadOnly = True
        Me.txtDescripció0.Size = New System.Drawing.Size(302, 20)
        Me.txtDescripció0.TabIndex = 11
        Me.txtDescripció0.TabStop = False
        '
        'txtDescripció1
        '
        Me.txtDescripció1.Location = New System.Drawing.Point(117, 124)
        Me.txtDescripció1.Name = "txtDescripció1"
        Me.txtDescripció1.ReadOnly = True
        Me.txtDescripció1.Size = New System.Drawing.Size(302, 20)
        Me.txtDescripció1.TabIndex = 15
        Me.txtDescripció1.TabStop = False
        '
        'txtCodi1
        '
        Me.txtCodi1.Location = New System.Drawing.Point(18, 124)
        Me.txtCodi1.Name = "txtCodi1"
        Me.txtCodi1.ReadOnly = True
        Me.txtCodi1.Size = New System.Drawing.Size(93, 20)
        Me.txtCodi1.TabIndex = 14
        Me.txtCodi1.TabStop = False
        '
        'txtNif1
        '
        Me.txtNif1.Location = New System.Drawing.Point(466, 121)
        Me.txtNif1.Name = "txtNif1"
        Me.txtNif1.ReadOnly = True
        Me.txtNif1.Size = New System.Drawing.Size(168, 20)
        Me.txtNif1.TabIndex = 13
        Me.txtNif1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(407, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 20)
        Me.Label4.TabIndex = 12
        Me.Label4.Tag = "121.001"
        Me.Label4.Text = "NIF :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(527, 214)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(107, 40)
        Me.btnAcceptar.TabIndex = 16
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(342, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Tag = "1057.134"
        Me.Label5.Text = "Nom fiscal actual d'aquest Nif a la taula de Dades d'identificació fiscal :"
        '
        'txtDescripcióDF
        '
        Me.txtDescripcióDF.Location = New System.Drawing.Point(117, 70)
        Me.txtDescripcióDF.Name = "txtDescripcióDF"
        Me.txtDescripcióDF.ReadOnly = True
        Me.txtDescripcióDF.Size = New System.Drawing.Size(302, 20)
        Me.txtDescripcióDF.TabIndex = 18
        Me.txtDescripcióDF.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Location = New System.Drawing.Point(18, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(615, 1)
        Me.Panel1.TabIndex = 19
        '
        'frmImportarTxtIncidNomNif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 266)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtDescripcióDF)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtDescripció1)
        Me.Controls.Add(Me.txtCodi1)
        Me.Controls.Add(Me.txtNif1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDescripció0)
        Me.Controls.Add(Me.txtCodi0)
        Me.Controls.Add(Me.txtNif0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpOpcions)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarTxtIncidNomNif"
        Me.Tag = "1057.131"
        Me.Text = "Diferències en els Noms o Nif dels comptes"
        Me.grpOpcions.ResumeLayout(False)
        Me.grpOpcions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOpcions As System.Windows.Forms.GroupBox
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNif0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodi0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripció0 As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripció1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCodi1 As System.Windows.Forms.TextBox
    Friend WithEvents txtNif1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcióDF As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
