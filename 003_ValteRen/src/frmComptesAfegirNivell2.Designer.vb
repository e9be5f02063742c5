<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComptesAfegirNivell2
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
        Me.lblPlaGeneralComptable = New System.Windows.Forms.Label()
        Me.comboPGC = New System.Windows.Forms.ComboBox()
        Me.grpOpcions = New System.Windows.Forms.GroupBox()
        Me.optEmprats = New System.Windows.Forms.RadioButton()
        Me.optTots = New System.Windows.Forms.RadioButton()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.grpOpcions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPlaGeneralComptable
        '
        Me.lblPlaGeneralComptable.ForeColor = System.Drawing.Color.Navy
        Me.lblPlaGeneralComptable.Location = New System.Drawing.Point(2, 21)
        Me.lblPlaGeneralComptable.Name = "lblPlaGeneralComptable"
        Me.lblPlaGeneralComptable.Size = New System.Drawing.Size(246, 18)
        Me.lblPlaGeneralComptable.TabIndex = 4
        Me.lblPlaGeneralComptable.Tag = "3040.102"
        Me.lblPlaGeneralComptable.Text = "Pla General de Comptabilitat de referència :"
        Me.lblPlaGeneralComptable.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboPGC
        '
        Me.comboPGC.FormattingEnabled = True
        Me.comboPGC.Location = New System.Drawing.Point(254, 21)
        Me.comboPGC.Name = "comboPGC"
        Me.comboPGC.Size = New System.Drawing.Size(109, 21)
        Me.comboPGC.TabIndex = 3
        '
        'grpOpcions
        '
        Me.grpOpcions.Controls.Add(Me.optEmprats)
        Me.grpOpcions.Controls.Add(Me.optTots)
        Me.grpOpcions.Location = New System.Drawing.Point(12, 46)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(297, 56)
        Me.grpOpcions.TabIndex = 5
        Me.grpOpcions.TabStop = False
        '
        'optEmprats
        '
        Me.optEmprats.AutoSize = True
        Me.optEmprats.Checked = True
        Me.optEmprats.Location = New System.Drawing.Point(6, 10)
        Me.optEmprats.Name = "optEmprats"
        Me.optEmprats.Size = New System.Drawing.Size(239, 17)
        Me.optEmprats.TabIndex = 1
        Me.optEmprats.TabStop = True
        Me.optEmprats.Tag = "3050.103"
        Me.optEmprats.Text = "Només els emprats en aquest pla de comptes"
        Me.optEmprats.UseVisualStyleBackColor = True
        '
        'optTots
        '
        Me.optTots.AutoSize = True
        Me.optTots.Location = New System.Drawing.Point(6, 33)
        Me.optTots.Name = "optTots"
        Me.optTots.Size = New System.Drawing.Size(228, 17)
        Me.optTots.TabIndex = 0
        Me.optTots.Tag = "Tots els existents al Pla General Comptable{ES}Todos los existentes en el Plan G" &
    "eneral Contable"
        Me.optTots.Text = "Tots els existents al Pla General Comptable"
        Me.optTots.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(351, 65)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 25)
        Me.btnCancelar.TabIndex = 111
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(351, 96)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 25)
        Me.btnAcceptar.TabIndex = 110
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 111)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 112
        Me.lblProcésEnCurs.Tag = ""
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmComptesAfegirNivell2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 133)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpOpcions)
        Me.Controls.Add(Me.lblPlaGeneralComptable)
        Me.Controls.Add(Me.comboPGC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComptesAfegirNivell2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "3050.101"
        Me.Text = "Afegir els comptes de 2 dígits del Pla General de Comptabilitat"
        Me.grpOpcions.ResumeLayout(False)
        Me.grpOpcions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPlaGeneralComptable As System.Windows.Forms.Label
    Friend WithEvents comboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents grpOpcions As System.Windows.Forms.GroupBox
    Friend WithEvents optEmprats As System.Windows.Forms.RadioButton
    Friend WithEvents optTots As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As Label
End Class
