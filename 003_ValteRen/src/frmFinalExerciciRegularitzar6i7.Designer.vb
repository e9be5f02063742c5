<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalExerciciRegularitzar6i7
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFinalExerciciRegularitzar6i7))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCentre = New System.Windows.Forms.Label()
        Me.txtDataRegul = New System.Windows.Forms.TextBox()
        Me.txtCompte = New System.Windows.Forms.TextBox()
        Me.txtCentre = New System.Windows.Forms.TextBox()
        Me.lblNomCompte = New System.Windows.Forms.Label()
        Me.lblNomCentre = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnTriaCentre = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "4201"
        Me.Label1.Text = "Data de regularització:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(270, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "4202"
        Me.Label2.Text = "Compte de Pèrdues i Guanys:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCentre
        '
        Me.lblCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentre.Location = New System.Drawing.Point(3, 63)
        Me.lblCentre.Name = "lblCentre"
        Me.lblCentre.Size = New System.Drawing.Size(270, 19)
        Me.lblCentre.TabIndex = 6
        Me.lblCentre.Tag = "Centre de cost de regularització:{ES}Centro de coste de regularización:"
        Me.lblCentre.Text = "Centre de cost de regularització:"
        Me.lblCentre.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDataRegul
        '
        Me.txtDataRegul.Location = New System.Drawing.Point(276, 10)
        Me.txtDataRegul.Name = "txtDataRegul"
        Me.txtDataRegul.ReadOnly = True
        Me.txtDataRegul.Size = New System.Drawing.Size(69, 20)
        Me.txtDataRegul.TabIndex = 1
        Me.txtDataRegul.TabStop = False
        Me.txtDataRegul.Text = "00/00/0000"
        '
        'txtCompte
        '
        Me.txtCompte.Location = New System.Drawing.Point(276, 36)
        Me.txtCompte.MaxLength = 9
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.Size = New System.Drawing.Size(65, 20)
        Me.txtCompte.TabIndex = 3
        Me.txtCompte.Text = "123456789"
        '
        'txtCentre
        '
        Me.txtCentre.Location = New System.Drawing.Point(276, 63)
        Me.txtCentre.MaxLength = 9
        Me.txtCentre.Name = "txtCentre"
        Me.txtCentre.Size = New System.Drawing.Size(65, 20)
        Me.txtCentre.TabIndex = 7
        Me.txtCentre.Text = "123456789"
        '
        'lblNomCompte
        '
        Me.lblNomCompte.AutoSize = True
        Me.lblNomCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCompte.Location = New System.Drawing.Point(375, 39)
        Me.lblNomCompte.Name = "lblNomCompte"
        Me.lblNomCompte.Size = New System.Drawing.Size(87, 13)
        Me.lblNomCompte.TabIndex = 5
        Me.lblNomCompte.Tag = ""
        Me.lblNomCompte.Text = "lblNomCompte"
        '
        'lblNomCentre
        '
        Me.lblNomCentre.AutoSize = True
        Me.lblNomCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCentre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCentre.Location = New System.Drawing.Point(375, 65)
        Me.lblNomCentre.Name = "lblNomCentre"
        Me.lblNomCentre.Size = New System.Drawing.Size(82, 13)
        Me.lblNomCentre.TabIndex = 9
        Me.lblNomCentre.Tag = ""
        Me.lblNomCentre.Text = "lblNomCentre"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 110)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(734, 22)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslProcésEnCurs
        '
        Me.tsslProcésEnCurs.Name = "tsslProcésEnCurs"
        Me.tsslProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.tsslProcésEnCurs.Text = "--"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(564, 79)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(646, 79)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 11
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(0, 90)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(205, 13)
        Me.lblProcésEnCurs.TabIndex = 13
        Me.lblProcésEnCurs.Tag = "3200.002"
        Me.lblProcésEnCurs.Text = "Comprovant els valors acumulats..."
        Me.lblProcésEnCurs.Visible = False
        '
        'btnTriaCentre
        '
        Me.btnTriaCentre.AutoSize = True
        Me.btnTriaCentre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentre.Image = CType(resources.GetObject("btnTriaCentre.Image"), System.Drawing.Image)
        Me.btnTriaCentre.Location = New System.Drawing.Point(347, 60)
        Me.btnTriaCentre.Name = "btnTriaCentre"
        Me.btnTriaCentre.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentre.TabIndex = 8
        Me.btnTriaCentre.TabStop = False
        Me.btnTriaCentre.UseVisualStyleBackColor = True
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(347, 34)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 4
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'frmFinalExerciciRegularitzar6i7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 132)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblNomCentre)
        Me.Controls.Add(Me.btnTriaCentre)
        Me.Controls.Add(Me.lblNomCompte)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtCentre)
        Me.Controls.Add(Me.txtCompte)
        Me.Controls.Add(Me.txtDataRegul)
        Me.Controls.Add(Me.lblCentre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(750, 170)
        Me.MinimizeBox = False
        Me.Name = "frmFinalExerciciRegularitzar6i7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "4200"
        Me.Text = "Regularització final comptes 6 i 7"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCentre As System.Windows.Forms.Label
    Friend WithEvents txtDataRegul As System.Windows.Forms.TextBox
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents txtCentre As System.Windows.Forms.TextBox
    Friend WithEvents lblNomCompte As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents lblNomCentre As System.Windows.Forms.Label
    Friend WithEvents btnTriaCentre As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents tsslProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel

End Class
