<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesAlta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptesAlta))
        Me.lblPGC = New System.Windows.Forms.Label()
        Me.lblDescripcióPGC = New System.Windows.Forms.Label()
        Me.txtComDescripció = New System.Windows.Forms.TextBox()
        Me.txtComCodi = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.lblPGCbis = New System.Windows.Forms.Label()
        Me.txtComNif = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPGC
        '
        Me.lblPGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblPGC.Location = New System.Drawing.Point(9, 61)
        Me.lblPGC.Name = "lblPGC"
        Me.lblPGC.Size = New System.Drawing.Size(87, 14)
        Me.lblPGC.TabIndex = 6
        Me.lblPGC.Tag = ""
        Me.lblPGC.Text = "PGC"
        Me.lblPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescripcióPGC
        '
        Me.lblDescripcióPGC.AutoSize = True
        Me.lblDescripcióPGC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcióPGC.ForeColor = System.Drawing.Color.Gray
        Me.lblDescripcióPGC.Location = New System.Drawing.Point(94, 61)
        Me.lblDescripcióPGC.Name = "lblDescripcióPGC"
        Me.lblDescripcióPGC.Size = New System.Drawing.Size(98, 14)
        Me.lblDescripcióPGC.TabIndex = 7
        Me.lblDescripcióPGC.Tag = "10.001"
        Me.lblDescripcióPGC.Text = "DescripcióPGC"
        Me.lblDescripcióPGC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtComDescripció
        '
        Me.txtComDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComDescripció.Location = New System.Drawing.Point(97, 38)
        Me.txtComDescripció.MaxLength = 40
        Me.txtComDescripció.Name = "txtComDescripció"
        Me.txtComDescripció.Size = New System.Drawing.Size(289, 20)
        Me.txtComDescripció.TabIndex = 5
        Me.txtComDescripció.Tag = ""
        Me.txtComDescripció.Text = "1234567890123456789012345678901234567890"
        '
        'txtComCodi
        '
        Me.txtComCodi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComCodi.Location = New System.Drawing.Point(97, 12)
        Me.txtComCodi.MaxLength = 9
        Me.txtComCodi.Name = "txtComCodi"
        Me.txtComCodi.Size = New System.Drawing.Size(73, 20)
        Me.txtComCodi.TabIndex = 1
        Me.txtComCodi.Text = "123456789"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(20, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Tag = "22"
        Me.Label9.Text = "Codi"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = "10.001"
        Me.Label5.Text = "Descripció"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(252, 91)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 27)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(334, 91)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 27)
        Me.btnAcceptar.TabIndex = 10
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(176, 12)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(27, 22)
        Me.btnTriaCompte.TabIndex = 2
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'lblPGCbis
        '
        Me.lblPGCbis.AutoSize = True
        Me.lblPGCbis.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGCbis.ForeColor = System.Drawing.Color.Gray
        Me.lblPGCbis.Location = New System.Drawing.Point(209, 17)
        Me.lblPGCbis.Name = "lblPGCbis"
        Me.lblPGCbis.Size = New System.Drawing.Size(25, 12)
        Me.lblPGCbis.TabIndex = 3
        Me.lblPGCbis.Tag = ""
        Me.lblPGCbis.Text = "PGC"
        Me.lblPGCbis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComNif
        '
        Me.txtComNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComNif.Location = New System.Drawing.Point(97, 98)
        Me.txtComNif.MaxLength = 20
        Me.txtComNif.Name = "txtComNif"
        Me.txtComNif.Size = New System.Drawing.Size(150, 20)
        Me.txtComNif.TabIndex = 9
        Me.txtComNif.Tag = ""
        Me.txtComNif.Text = "12345678901234567890"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(8, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Tag = "121.001"
        Me.Label1.Text = "NIF"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmComptesAlta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 125)
        Me.Controls.Add(Me.txtComNif)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPGCbis)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblPGC)
        Me.Controls.Add(Me.lblDescripcióPGC)
        Me.Controls.Add(Me.txtComDescripció)
        Me.Controls.Add(Me.txtComCodi)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComptesAlta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "9.023"
        Me.Text = "Altes de comptes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPGC As Label
    Friend WithEvents lblDescripcióPGC As Label
    Friend WithEvents txtComDescripció As TextBox
    Friend WithEvents txtComCodi As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents btnTriaCompte As Button
    Friend WithEvents lblPGCbis As Label
    Friend WithEvents txtComNif As TextBox
    Friend WithEvents Label1 As Label
End Class
