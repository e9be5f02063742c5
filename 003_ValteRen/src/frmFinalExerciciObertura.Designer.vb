<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalExerciciObertura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFinalExerciciObertura))
        Me.txtDataObertura = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNomActual = New System.Windows.Forms.Label
        Me.txtNomEmpresa = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNovaCarpeta = New System.Windows.Forms.TextBox
        Me.lblUbicacióActual = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtNouFitxer = New System.Windows.Forms.TextBox
        Me.lblNomArxiuActual = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnTriaCarpeta = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.lblTaula = New System.Windows.Forms.Label
        Me.lblValorActual = New System.Windows.Forms.Label
        Me.lblNouCamí = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblBarraProgrés = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtDataObertura
        '
        Me.txtDataObertura.Location = New System.Drawing.Point(164, 13)
        Me.txtDataObertura.Name = "txtDataObertura"
        Me.txtDataObertura.ReadOnly = True
        Me.txtDataObertura.Size = New System.Drawing.Size(69, 20)
        Me.txtDataObertura.TabIndex = 1
        Me.txtDataObertura.TabStop = False
        Me.txtDataObertura.Text = "00/00/0000"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "4401"
        Me.Label1.Text = "Data d'obertura:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(219, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "6101"
        Me.Label2.Text = "Descripció de la comptabilitat:"
        '
        'lblNomActual
        '
        Me.lblNomActual.AutoSize = True
        Me.lblNomActual.Location = New System.Drawing.Point(103, 67)
        Me.lblNomActual.Name = "lblNomActual"
        Me.lblNomActual.Size = New System.Drawing.Size(69, 13)
        Me.lblNomActual.TabIndex = 4
        Me.lblNomActual.Text = "lblNomActual"
        '
        'txtNomEmpresa
        '
        Me.txtNomEmpresa.Location = New System.Drawing.Point(106, 83)
        Me.txtNomEmpresa.Name = "txtNomEmpresa"
        Me.txtNomEmpresa.Size = New System.Drawing.Size(262, 20)
        Me.txtNomEmpresa.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(32, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Tag = "6401.001"
        Me.Label3.Text = "Actual"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(32, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Tag = "6401.002"
        Me.Label4.Text = "Nova"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Tag = "6401.002"
        Me.Label5.Text = "Nova"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(32, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Tag = "6401.001"
        Me.Label6.Text = "Actual"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNovaCarpeta
        '
        Me.txtNovaCarpeta.Location = New System.Drawing.Point(106, 163)
        Me.txtNovaCarpeta.Name = "txtNovaCarpeta"
        Me.txtNovaCarpeta.Size = New System.Drawing.Size(424, 20)
        Me.txtNovaCarpeta.TabIndex = 11
        '
        'lblUbicacióActual
        '
        Me.lblUbicacióActual.AutoSize = True
        Me.lblUbicacióActual.Location = New System.Drawing.Point(103, 147)
        Me.lblUbicacióActual.Name = "lblUbicacióActual"
        Me.lblUbicacióActual.Size = New System.Drawing.Size(89, 13)
        Me.lblUbicacióActual.TabIndex = 9
        Me.lblUbicacióActual.Text = "lblUbicacióActual"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(254, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Tag = "6104"
        Me.Label8.Text = "CARPETA d'ubicació de les dades:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Tag = "6401.002"
        Me.Label7.Text = "Nova"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 235)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Tag = "6401.001"
        Me.Label9.Text = "Actual"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Location = New System.Drawing.Point(106, 251)
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(262, 20)
        Me.txtNouFitxer.TabIndex = 17
        '
        'lblNomArxiuActual
        '
        Me.lblNomArxiuActual.AutoSize = True
        Me.lblNomArxiuActual.Location = New System.Drawing.Point(103, 235)
        Me.lblNomArxiuActual.Name = "lblNomArxiuActual"
        Me.lblNomArxiuActual.Size = New System.Drawing.Size(92, 13)
        Me.lblNomArxiuActual.TabIndex = 15
        Me.lblNomArxiuActual.Text = "lblNomArxiuActual"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(13, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(276, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Tag = "6106"
        Me.Label11.Text = "Nom d'ARXIU de la nova comptabilitat:"
        '
        'btnTriaCarpeta
        '
        Me.btnTriaCarpeta.Image = CType(resources.GetObject("btnTriaCarpeta.Image"), System.Drawing.Image)
        Me.btnTriaCarpeta.Location = New System.Drawing.Point(536, 161)
        Me.btnTriaCarpeta.Name = "btnTriaCarpeta"
        Me.btnTriaCarpeta.Size = New System.Drawing.Size(25, 22)
        Me.btnTriaCarpeta.TabIndex = 12
        Me.btnTriaCarpeta.TabStop = False
        Me.btnTriaCarpeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTriaCarpeta.UseVisualStyleBackColor = True
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(546, 293)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 21
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblTaula
        '
        Me.lblTaula.AutoSize = True
        Me.lblTaula.Location = New System.Drawing.Point(13, 302)
        Me.lblTaula.Name = "lblTaula"
        Me.lblTaula.Size = New System.Drawing.Size(44, 13)
        Me.lblTaula.TabIndex = 19
        Me.lblTaula.Text = "lblTaula"
        '
        'lblValorActual
        '
        Me.lblValorActual.AutoSize = True
        Me.lblValorActual.Location = New System.Drawing.Point(160, 302)
        Me.lblValorActual.Name = "lblValorActual"
        Me.lblValorActual.Size = New System.Drawing.Size(71, 13)
        Me.lblValorActual.TabIndex = 20
        Me.lblValorActual.Text = "lblValorActual"
        '
        'lblNouCamí
        '
        Me.lblNouCamí.AutoSize = True
        Me.lblNouCamí.Location = New System.Drawing.Point(13, 277)
        Me.lblNouCamí.Name = "lblNouCamí"
        Me.lblNouCamí.Size = New System.Drawing.Size(62, 13)
        Me.lblNouCamí.TabIndex = 18
        Me.lblNouCamí.Text = "lblNouCamí"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblBarraProgrés
        '
        Me.lblBarraProgrés.AutoSize = True
        Me.lblBarraProgrés.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBarraProgrés.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.lblBarraProgrés.Location = New System.Drawing.Point(301, 302)
        Me.lblBarraProgrés.Name = "lblBarraProgrés"
        Me.lblBarraProgrés.Size = New System.Drawing.Size(184, 16)
        Me.lblBarraProgrés.TabIndex = 22
        Me.lblBarraProgrés.Text = "                         "
        Me.lblBarraProgrés.Visible = False
        '
        'frmFinalExerciciObertura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 331)
        Me.Controls.Add(Me.lblBarraProgrés)
        Me.Controls.Add(Me.lblNouCamí)
        Me.Controls.Add(Me.lblValorActual)
        Me.Controls.Add(Me.lblTaula)
        Me.Controls.Add(Me.btnTriaCarpeta)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNouFitxer)
        Me.Controls.Add(Me.lblNomArxiuActual)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNovaCarpeta)
        Me.Controls.Add(Me.lblUbicacióActual)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNomEmpresa)
        Me.Controls.Add(Me.lblNomActual)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDataObertura)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 370)
        Me.Name = "frmFinalExerciciObertura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "4400"
        Me.Text = "Obertura del nou exercici"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDataObertura As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNomActual As System.Windows.Forms.Label
    Friend WithEvents txtNomEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNovaCarpeta As System.Windows.Forms.TextBox
    Friend WithEvents lblUbicacióActual As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNouFitxer As System.Windows.Forms.TextBox
    Friend WithEvents lblNomArxiuActual As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnTriaCarpeta As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblTaula As System.Windows.Forms.Label
    Friend WithEvents lblValorActual As System.Windows.Forms.Label
    Friend WithEvents lblNouCamí As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblBarraProgrés As System.Windows.Forms.Label
End Class
