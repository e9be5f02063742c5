<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesIngressos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComptesIngressos))
        Me.txtAltresIngressosActivitatPropia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubvencionsITransferenciesRebudes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.btnTriaCompteSubvencionsITransferenciesRebudes = New System.Windows.Forms.Button()
        Me.btnTriaCompteAltresIngressosActivitatPropia = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia = New System.Windows.Forms.Button()
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes = New System.Windows.Forms.Button()
        Me.pnlCompteAltresIngressosActivitatPròpia = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteAltresIngressosActivitatPròpia = New System.Windows.Forms.Button()
        Me.chkListBoxComptesAltresIngressosActivitatPròpia = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteSubvencionsITrasnferènciesRebudes = New System.Windows.Forms.Panel()
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes = New System.Windows.Forms.CheckBox()
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes = New System.Windows.Forms.Button()
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes = New System.Windows.Forms.CheckedListBox()
        Me.pnlCompteAltresIngressosActivitatPròpia.SuspendLayout()
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAltresIngressosActivitatPropia
        '
        Me.txtAltresIngressosActivitatPropia.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltresIngressosActivitatPropia.Location = New System.Drawing.Point(338, 12)
        Me.txtAltresIngressosActivitatPropia.MaxLength = 9
        Me.txtAltresIngressosActivitatPropia.Name = "txtAltresIngressosActivitatPropia"
        Me.txtAltresIngressosActivitatPropia.Size = New System.Drawing.Size(68, 21)
        Me.txtAltresIngressosActivitatPropia.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(317, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "Altres Ingressos d'activitat pròpia{ES}Otros Ingresos de la actividad propia"
        Me.Label1.Text = "Altres Ingressos d'activitat pròpia"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubvencionsITransferenciesRebudes
        '
        Me.txtSubvencionsITransferenciesRebudes.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubvencionsITransferenciesRebudes.Location = New System.Drawing.Point(338, 39)
        Me.txtSubvencionsITransferenciesRebudes.MaxLength = 9
        Me.txtSubvencionsITransferenciesRebudes.Name = "txtSubvencionsITransferenciesRebudes"
        Me.txtSubvencionsITransferenciesRebudes.Size = New System.Drawing.Size(68, 21)
        Me.txtSubvencionsITransferenciesRebudes.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "Subvencions / Tranferències rebudes{ES}Subvenciones / Transferencias recibidas"
        Me.Label2.Text = "Subvencions / Tranferències rebudes"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(385, 80)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 25)
        Me.btnAcceptar.TabIndex = 9
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'btnTriaCompteSubvencionsITransferenciesRebudes
        '
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.AutoSize = True
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.Image = CType(resources.GetObject("btnTriaCompteSubvencionsITransferenciesRebudes.Image"), System.Drawing.Image)
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.Location = New System.Drawing.Point(408, 38)
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.Name = "btnTriaCompteSubvencionsITransferenciesRebudes"
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.TabIndex = 8
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.TabStop = False
        Me.btnTriaCompteSubvencionsITransferenciesRebudes.UseVisualStyleBackColor = True
        '
        'btnTriaCompteAltresIngressosActivitatPropia
        '
        Me.btnTriaCompteAltresIngressosActivitatPropia.AutoSize = True
        Me.btnTriaCompteAltresIngressosActivitatPropia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteAltresIngressosActivitatPropia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteAltresIngressosActivitatPropia.Image = CType(resources.GetObject("btnTriaCompteAltresIngressosActivitatPropia.Image"), System.Drawing.Image)
        Me.btnTriaCompteAltresIngressosActivitatPropia.Location = New System.Drawing.Point(408, 11)
        Me.btnTriaCompteAltresIngressosActivitatPropia.Name = "btnTriaCompteAltresIngressosActivitatPropia"
        Me.btnTriaCompteAltresIngressosActivitatPropia.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteAltresIngressosActivitatPropia.TabIndex = 5
        Me.btnTriaCompteAltresIngressosActivitatPropia.TabStop = False
        Me.btnTriaCompteAltresIngressosActivitatPropia.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteAltresIngressosActivitatPropia
        '
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.AutoSize = True
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Location = New System.Drawing.Point(431, 11)
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Name = "btnFiltratgeMultipleCompteAltresIngressosActivitatPropia"
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.TabIndex = 225
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.TabStop = False
        Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia.UseVisualStyleBackColor = True
        '
        'btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes
        '
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.AutoSize = True
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Image = My.Resources.Resources.multilple
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Location = New System.Drawing.Point(431, 38)
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Name = "btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes"
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.Size = New System.Drawing.Size(24, 24)
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.TabIndex = 226
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.TabStop = False
        Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes.UseVisualStyleBackColor = True
        '
        'pnlCompteAltresIngressosActivitatPròpia
        '
        Me.pnlCompteAltresIngressosActivitatPròpia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteAltresIngressosActivitatPròpia.Controls.Add(Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia)
        Me.pnlCompteAltresIngressosActivitatPròpia.Controls.Add(Me.btnGuardarCompteAltresIngressosActivitatPròpia)
        Me.pnlCompteAltresIngressosActivitatPròpia.Controls.Add(Me.chkListBoxComptesAltresIngressosActivitatPròpia)
        Me.pnlCompteAltresIngressosActivitatPròpia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteAltresIngressosActivitatPròpia.Location = New System.Drawing.Point(461, 11)
        Me.pnlCompteAltresIngressosActivitatPròpia.Name = "pnlCompteAltresIngressosActivitatPròpia"
        Me.pnlCompteAltresIngressosActivitatPròpia.Size = New System.Drawing.Size(125, 210)
        Me.pnlCompteAltresIngressosActivitatPròpia.TabIndex = 227
        '
        'chkSeleccionaTotsComptesAltresIngressosActivitatPròpia
        '
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.AutoSize = True
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.Name = "chkSeleccionaTotsComptesAltresIngressosActivitatPròpia"
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.TabIndex = 228
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesAltresIngressosActivitatPròpia.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteAltresIngressosActivitatPròpia
        '
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.Name = "btnGuardarCompteAltresIngressosActivitatPròpia"
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.TabIndex = 226
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.Tag = "Guardar"
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.Text = "Guardar"
        Me.btnGuardarCompteAltresIngressosActivitatPròpia.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesAltresIngressosActivitatPròpia
        '
        Me.chkListBoxComptesAltresIngressosActivitatPròpia.FormattingEnabled = True
        Me.chkListBoxComptesAltresIngressosActivitatPròpia.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesAltresIngressosActivitatPròpia.Name = "chkListBoxComptesAltresIngressosActivitatPròpia"
        Me.chkListBoxComptesAltresIngressosActivitatPròpia.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesAltresIngressosActivitatPròpia.TabIndex = 225
        '
        'pnlCompteSubvencionsITrasnferènciesRebudes
        '
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Controls.Add(Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Controls.Add(Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Controls.Add(Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Location = New System.Drawing.Point(461, 38)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Name = "pnlCompteSubvencionsITrasnferènciesRebudes"
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.Size = New System.Drawing.Size(125, 209)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.TabIndex = 228
        '
        'chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes
        '
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.AutoSize = True
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.ForeColor = System.Drawing.Color.Black
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.Location = New System.Drawing.Point(27, 160)
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.Name = "chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes"
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.Size = New System.Drawing.Size(68, 17)
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.TabIndex = 229
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.Text = "Sel. Tots"
        Me.chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes.UseVisualStyleBackColor = True
        '
        'btnGuardarCompteSubvencionsITrasnferènciesRebudes
        '
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.BackColor = System.Drawing.SystemColors.MenuText
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.Location = New System.Drawing.Point(2, 176)
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.Name = "btnGuardarCompteSubvencionsITrasnferènciesRebudes"
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.Size = New System.Drawing.Size(119, 30)
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.TabIndex = 226
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.Tag = "Guardar"
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.Text = "Guardar"
        Me.btnGuardarCompteSubvencionsITrasnferènciesRebudes.UseVisualStyleBackColor = False
        '
        'chkListBoxComptesSubvencionsITrasnferènciesRebudes
        '
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.FormattingEnabled = True
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Location = New System.Drawing.Point(3, 3)
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Name = "chkListBoxComptesSubvencionsITrasnferènciesRebudes"
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.Size = New System.Drawing.Size(122, 154)
        Me.chkListBoxComptesSubvencionsITrasnferènciesRebudes.TabIndex = 225
        '
        'frmComptesIngressos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 117)
        Me.Controls.Add(Me.pnlCompteSubvencionsITrasnferènciesRebudes)
        Me.Controls.Add(Me.pnlCompteAltresIngressosActivitatPròpia)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes)
        Me.Controls.Add(Me.btnFiltratgeMultipleCompteAltresIngressosActivitatPropia)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.btnTriaCompteSubvencionsITransferenciesRebudes)
        Me.Controls.Add(Me.txtSubvencionsITransferenciesRebudes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnTriaCompteAltresIngressosActivitatPropia)
        Me.Controls.Add(Me.txtAltresIngressosActivitatPropia)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(452, 156)
        Me.Name = "frmComptesIngressos"
        Me.Text = "frmComptesIngressos"
        Me.pnlCompteAltresIngressosActivitatPròpia.ResumeLayout(False)
        Me.pnlCompteAltresIngressosActivitatPròpia.PerformLayout()
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.ResumeLayout(False)
        Me.pnlCompteSubvencionsITrasnferènciesRebudes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTriaCompteAltresIngressosActivitatPropia As Button
    Friend WithEvents txtAltresIngressosActivitatPropia As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnTriaCompteSubvencionsITransferenciesRebudes As Button
    Friend WithEvents txtSubvencionsITransferenciesRebudes As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents btnFiltratgeMultipleCompteAltresIngressosActivitatPropia As System.Windows.Forms.Button
    Friend WithEvents btnFiltratgeMultipleCompteSubvencionsITrasnferenciesRebudes As System.Windows.Forms.Button
    Friend WithEvents pnlCompteAltresIngressosActivitatPròpia As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarCompteAltresIngressosActivitatPròpia As System.Windows.Forms.Button
    Friend WithEvents chkListBoxComptesAltresIngressosActivitatPròpia As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlCompteSubvencionsITrasnferènciesRebudes As System.Windows.Forms.Panel
    Friend WithEvents btnGuardarCompteSubvencionsITrasnferènciesRebudes As System.Windows.Forms.Button
    Friend WithEvents chkListBoxComptesSubvencionsITrasnferènciesRebudes As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSeleccionaTotsComptesAltresIngressosActivitatPròpia As CheckBox
    Friend WithEvents chkSeleccionaTotsComptesSubvencionsITrasnferènciesRebudes As CheckBox
End Class
