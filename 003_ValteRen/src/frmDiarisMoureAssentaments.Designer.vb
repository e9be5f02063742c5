<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiarisMoureAssentaments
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
        Me.grpOrigen = New System.Windows.Forms.GroupBox
        Me.lblNúmero_i_línia_Z = New System.Windows.Forms.Label
        Me.lblNúmero_i_línia_A = New System.Windows.Forms.Label
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox
        Me.txtNúmeroA = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.comboOrigen = New System.Windows.Forms.ComboBox
        Me.grpDestinació = New System.Windows.Forms.GroupBox
        Me.comboDestinació = New System.Windows.Forms.ComboBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.grpOrigen.SuspendLayout()
        Me.grpDestinació.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOrigen
        '
        Me.grpOrigen.Controls.Add(Me.lblNúmero_i_línia_Z)
        Me.grpOrigen.Controls.Add(Me.lblNúmero_i_línia_A)
        Me.grpOrigen.Controls.Add(Me.txtNúmeroZ)
        Me.grpOrigen.Controls.Add(Me.txtNúmeroA)
        Me.grpOrigen.Controls.Add(Me.Label2)
        Me.grpOrigen.Controls.Add(Me.Label1)
        Me.grpOrigen.Controls.Add(Me.comboOrigen)
        Me.grpOrigen.Location = New System.Drawing.Point(6, 10)
        Me.grpOrigen.Name = "grpOrigen"
        Me.grpOrigen.Size = New System.Drawing.Size(364, 103)
        Me.grpOrigen.TabIndex = 0
        Me.grpOrigen.TabStop = False
        Me.grpOrigen.Tag = "51.032"
        Me.grpOrigen.Text = "Diari d'origen"
        '
        'lblNúmero_i_línia_Z
        '
        Me.lblNúmero_i_línia_Z.AutoSize = True
        Me.lblNúmero_i_línia_Z.Location = New System.Drawing.Point(199, 76)
        Me.lblNúmero_i_línia_Z.Name = "lblNúmero_i_línia_Z"
        Me.lblNúmero_i_línia_Z.Size = New System.Drawing.Size(42, 13)
        Me.lblNúmero_i_línia_Z.TabIndex = 6
        Me.lblNúmero_i_línia_Z.Text = "999/99"
        '
        'lblNúmero_i_línia_A
        '
        Me.lblNúmero_i_línia_A.AutoSize = True
        Me.lblNúmero_i_línia_A.Location = New System.Drawing.Point(199, 53)
        Me.lblNúmero_i_línia_A.Name = "lblNúmero_i_línia_A"
        Me.lblNúmero_i_línia_A.Size = New System.Drawing.Size(42, 13)
        Me.lblNúmero_i_línia_A.TabIndex = 3
        Me.lblNúmero_i_línia_A.Text = "001/01"
        '
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(117, 73)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(76, 20)
        Me.txtNúmeroZ.TabIndex = 5
        Me.txtNúmeroZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(117, 52)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(76, 20)
        Me.txtNúmeroA.TabIndex = 2
        Me.txtNúmeroA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = "41.002"
        Me.Label2.Text = "Últim del bloc :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "41.001"
        Me.Label1.Text = "Primer del bloc :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboOrigen
        '
        Me.comboOrigen.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboOrigen.FormattingEnabled = True
        Me.comboOrigen.Location = New System.Drawing.Point(98, 19)
        Me.comboOrigen.Name = "comboOrigen"
        Me.comboOrigen.Size = New System.Drawing.Size(176, 22)
        Me.comboOrigen.TabIndex = 0
        '
        'grpDestinació
        '
        Me.grpDestinació.Controls.Add(Me.comboDestinació)
        Me.grpDestinació.Location = New System.Drawing.Point(6, 119)
        Me.grpDestinació.Name = "grpDestinació"
        Me.grpDestinació.Size = New System.Drawing.Size(362, 52)
        Me.grpDestinació.TabIndex = 1
        Me.grpDestinació.TabStop = False
        Me.grpDestinació.Tag = "51.033"
        Me.grpDestinació.Text = "Diari de destinació"
        '
        'comboDestinació
        '
        Me.comboDestinació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDestinació.FormattingEnabled = True
        Me.comboDestinació.Location = New System.Drawing.Point(97, 19)
        Me.comboDestinació.Name = "comboDestinació"
        Me.comboDestinació.Size = New System.Drawing.Size(176, 22)
        Me.comboDestinació.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(212, 185)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 27)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(294, 185)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 27)
        Me.btnAcceptar.TabIndex = 2
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(9, 182)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(13, 13)
        Me.lblProcésEnCurs.TabIndex = 4
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmDiarisMoureAssentaments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 224)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpDestinació)
        Me.Controls.Add(Me.grpOrigen)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDiarisMoureAssentaments"
        Me.Tag = "51.031"
        Me.Text = "Moure un bloc d'assentaments a un altre diari"
        Me.grpOrigen.ResumeLayout(False)
        Me.grpOrigen.PerformLayout()
        Me.grpDestinació.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOrigen As System.Windows.Forms.GroupBox
    Friend WithEvents grpDestinació As System.Windows.Forms.GroupBox
    Friend WithEvents comboOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents comboDestinació As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblNúmero_i_línia_Z As System.Windows.Forms.Label
    Friend WithEvents lblNúmero_i_línia_A As System.Windows.Forms.Label
    Friend WithEvents txtNúmeroZ As System.Windows.Forms.TextBox
    Friend WithEvents txtNúmeroA As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
