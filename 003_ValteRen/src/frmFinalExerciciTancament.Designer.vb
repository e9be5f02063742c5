<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFinalExerciciTancament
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFinalExerciciTancament))
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsslProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.lblNomCentre = New System.Windows.Forms.Label
        Me.btnTriaCentre = New System.Windows.Forms.Button
        Me.txtCentre = New System.Windows.Forms.TextBox
        Me.txtDataRegul = New System.Windows.Forms.TextBox
        Me.lblCentre = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(-3, 57)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(205, 13)
        Me.lblProcésEnCurs.TabIndex = 23
        Me.lblProcésEnCurs.Tag = "3200.002"
        Me.lblProcésEnCurs.Text = "Comprovant els valors acumulats..."
        Me.lblProcésEnCurs.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 80)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 22)
        Me.StatusStrip1.TabIndex = 20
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
        Me.btnCancelar.Location = New System.Drawing.Point(514, 49)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 22
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(596, 49)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 21
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblNomCentre
        '
        Me.lblNomCentre.AutoSize = True
        Me.lblNomCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomCentre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNomCentre.Location = New System.Drawing.Point(375, 33)
        Me.lblNomCentre.Name = "lblNomCentre"
        Me.lblNomCentre.Size = New System.Drawing.Size(82, 13)
        Me.lblNomCentre.TabIndex = 19
        Me.lblNomCentre.Tag = ""
        Me.lblNomCentre.Text = "lblNomCentre"
        '
        'btnTriaCentre
        '
        Me.btnTriaCentre.AutoSize = True
        Me.btnTriaCentre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCentre.Image = CType(resources.GetObject("btnTriaCentre.Image"), System.Drawing.Image)
        Me.btnTriaCentre.Location = New System.Drawing.Point(347, 28)
        Me.btnTriaCentre.Name = "btnTriaCentre"
        Me.btnTriaCentre.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCentre.TabIndex = 18
        Me.btnTriaCentre.TabStop = False
        Me.btnTriaCentre.UseVisualStyleBackColor = True
        '
        'txtCentre
        '
        Me.txtCentre.Location = New System.Drawing.Point(276, 31)
        Me.txtCentre.MaxLength = 9
        Me.txtCentre.Name = "txtCentre"
        Me.txtCentre.Size = New System.Drawing.Size(65, 20)
        Me.txtCentre.TabIndex = 17
        Me.txtCentre.Text = "123456789"
        '
        'txtDataRegul
        '
        Me.txtDataRegul.Location = New System.Drawing.Point(276, 5)
        Me.txtDataRegul.Name = "txtDataRegul"
        Me.txtDataRegul.ReadOnly = True
        Me.txtDataRegul.Size = New System.Drawing.Size(69, 20)
        Me.txtDataRegul.TabIndex = 15
        Me.txtDataRegul.TabStop = False
        Me.txtDataRegul.Text = "00/00/0000"
        '
        'lblCentre
        '
        Me.lblCentre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentre.Location = New System.Drawing.Point(3, 31)
        Me.lblCentre.Name = "lblCentre"
        Me.lblCentre.Size = New System.Drawing.Size(270, 19)
        Me.lblCentre.TabIndex = 16
        Me.lblCentre.Tag = "4305"
        Me.lblCentre.Text = "Centre de cost de Tancament :"
        Me.lblCentre.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Tag = "4301"
        Me.Label1.Text = "Data de tancament :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmFinalExerciciTancament
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 102)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblNomCentre)
        Me.Controls.Add(Me.btnTriaCentre)
        Me.Controls.Add(Me.txtCentre)
        Me.Controls.Add(Me.txtDataRegul)
        Me.Controls.Add(Me.lblCentre)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(700, 140)
        Me.Name = "frmFinalExerciciTancament"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "4300"
        Me.Text = "Tancament general del Pla de Comptes"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblNomCentre As System.Windows.Forms.Label
    Friend WithEvents btnTriaCentre As System.Windows.Forms.Button
    Friend WithEvents txtCentre As System.Windows.Forms.TextBox
    Friend WithEvents txtDataRegul As System.Windows.Forms.TextBox
    Friend WithEvents lblCentre As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
