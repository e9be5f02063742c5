<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarExtracteBancEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExtracteBancEdit))
        Me.txtDescripció = New System.Windows.Forms.TextBox()
        Me.lblRegle = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.txtContrapartida = New System.Windows.Forms.TextBox()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtControl = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCCostDescripció = New System.Windows.Forms.Label()
        Me.btnTriaCCost = New System.Windows.Forms.Button()
        Me.txtCCost = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtDescripció
        '
        Me.txtDescripció.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripció.Location = New System.Drawing.Point(11, 47)
        Me.txtDescripció.Name = "txtDescripció"
        Me.txtDescripció.Size = New System.Drawing.Size(660, 20)
        Me.txtDescripció.TabIndex = 3
        Me.txtDescripció.Text = "123456789012345678901234567890123456789012345678901234567890"
        '
        'lblRegle
        '
        Me.lblRegle.AutoSize = True
        Me.lblRegle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegle.Location = New System.Drawing.Point(11, 34)
        Me.lblRegle.Name = "lblRegle"
        Me.lblRegle.Size = New System.Drawing.Size(469, 14)
        Me.lblRegle.TabIndex = 2
        Me.lblRegle.Tag = "Descripció assentament.............###########################->>>{ES}Descr" & _
            "ipción asiento................###########################->>>"
        Me.lblRegle.Text = "Descripció assentament.............###########################->>>"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(116, 4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(107, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Tag = "11"
        Me.Label2.Text = "Import"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 14)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Contrapartida"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImport
        '
        Me.txtImport.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport.Location = New System.Drawing.Point(116, 76)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(91, 20)
        Me.txtImport.TabIndex = 6
        Me.txtImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtContrapartida
        '
        Me.txtContrapartida.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrapartida.Location = New System.Drawing.Point(116, 103)
        Me.txtContrapartida.MaxLength = 9
        Me.txtContrapartida.Name = "txtContrapartida"
        Me.txtContrapartida.Size = New System.Drawing.Size(70, 20)
        Me.txtContrapartida.TabIndex = 8
        Me.txtContrapartida.Text = "123456789"
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.LightGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(592, 133)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(79, 35)
        Me.btnAcceptar.TabIndex = 17
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(188, 102)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 9
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Location = New System.Drawing.Point(212, 107)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(88, 13)
        Me.lblComDescripció.TabIndex = 10
        Me.lblComDescripció.Text = "lblComDescripció"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 14)
        Me.Label4.TabIndex = 4
        Me.Label4.Tag = "Descripció excedida{ES}Descripción excedida"
        Me.Label4.Text = "Descripció excedida"
        '
        'txtControl
        '
        Me.txtControl.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtControl.Location = New System.Drawing.Point(116, 153)
        Me.txtControl.MaxLength = 60
        Me.txtControl.Name = "txtControl"
        Me.txtControl.Size = New System.Drawing.Size(133, 20)
        Me.txtControl.TabIndex = 16
        Me.txtControl.Text = "123456789012345678"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 14)
        Me.Label5.TabIndex = 15
        Me.Label5.Tag = "Núm.Document{ES}Núm.Documento"
        Me.Label5.Text = "Núm.Document"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCCostDescripció
        '
        Me.lblCCostDescripció.AutoSize = True
        Me.lblCCostDescripció.Location = New System.Drawing.Point(212, 130)
        Me.lblCCostDescripció.Name = "lblCCostDescripció"
        Me.lblCCostDescripció.Size = New System.Drawing.Size(95, 13)
        Me.lblCCostDescripció.TabIndex = 14
        Me.lblCCostDescripció.Text = "lblCCostDescripció"
        '
        'btnTriaCCost
        '
        Me.btnTriaCCost.AutoSize = True
        Me.btnTriaCCost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCost.Image = CType(resources.GetObject("btnTriaCCost.Image"), System.Drawing.Image)
        Me.btnTriaCCost.Location = New System.Drawing.Point(188, 125)
        Me.btnTriaCCost.Name = "btnTriaCCost"
        Me.btnTriaCCost.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCCost.TabIndex = 13
        Me.btnTriaCCost.UseVisualStyleBackColor = True
        '
        'txtCCost
        '
        Me.txtCCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCCost.Location = New System.Drawing.Point(116, 126)
        Me.txtCCost.MaxLength = 9
        Me.txtCCost.Name = "txtCCost"
        Me.txtCCost.Size = New System.Drawing.Size(70, 20)
        Me.txtCCost.TabIndex = 12
        Me.txtCCost.Text = "123456789"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-5, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 14)
        Me.Label7.TabIndex = 11
        Me.Label7.Tag = "12"
        Me.Label7.Text = "Centre de Cost"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImportarExtracteBancEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 180)
        Me.Controls.Add(Me.lblCCostDescripció)
        Me.Controls.Add(Me.btnTriaCCost)
        Me.Controls.Add(Me.txtCCost)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtControl)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtContrapartida)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblRegle)
        Me.Controls.Add(Me.txtDescripció)
        Me.Name = "frmImportarExtracteBancEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Importar Extracte Bancari - Edició d'una línia{ES}Importar Extracto Bancario" & _
            " - Edición de una línea"
        Me.Text = "Importar Extracte Bancari - Edició d'una línia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescripció As System.Windows.Forms.TextBox
    Friend WithEvents lblRegle As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents txtContrapartida As System.Windows.Forms.TextBox
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtControl As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCCostDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaCCost As System.Windows.Forms.Button
    Friend WithEvents txtCCost As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
