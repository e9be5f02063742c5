<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportarDadesFiscals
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportarDadesFiscals))
        Me.lblCancelarElProcés = New System.Windows.Forms.Label
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.grpDestinació = New System.Windows.Forms.GroupBox
        Me.txtNouFitxer = New System.Windows.Forms.TextBox
        Me.btnTriaArxiu = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.optFormatTXT = New System.Windows.Forms.RadioButton
        Me.optFormatXLS = New System.Windows.Forms.RadioButton
        Me.optFormatCSV = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.grpOrigen = New System.Windows.Forms.GroupBox
        Me.chkQueTnguinMoviments = New System.Windows.Forms.CheckBox
        Me.btnTriaCompteZ = New System.Windows.Forms.Button
        Me.btnTriaCompteA = New System.Windows.Forms.Button
        Me.txtCodiZ = New System.Windows.Forms.TextBox
        Me.lblCodiZ = New System.Windows.Forms.Label
        Me.txtCodiA = New System.Windows.Forms.TextBox
        Me.lblCodiA = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblProcésEnCurs = New System.Windows.Forms.Label
        Me.grpDestinació.SuspendLayout()
        Me.grpOrigen.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCancelarElProcés
        '
        Me.lblCancelarElProcés.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCancelarElProcés.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancelarElProcés.ForeColor = System.Drawing.Color.Navy
        Me.lblCancelarElProcés.Location = New System.Drawing.Point(220, 277)
        Me.lblCancelarElProcés.Name = "lblCancelarElProcés"
        Me.lblCancelarElProcés.Size = New System.Drawing.Size(314, 20)
        Me.lblCancelarElProcés.TabIndex = 174
        Me.lblCancelarElProcés.Tag = "( Per cancel·lar el procés, premeu la tecla [Esc] ){ES}( Para cancelar el proceso" & _
            ", pulse la tecla [Esc] )"
        Me.lblCancelarElProcés.Text = "( Per cancel·lar el procés, premeu la tecla [Esc] )"
        Me.lblCancelarElProcés.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(595, 280)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(77, 30)
        Me.btnAcceptar.TabIndex = 173
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'grpDestinació
        '
        Me.grpDestinació.Controls.Add(Me.txtNouFitxer)
        Me.grpDestinació.Controls.Add(Me.btnTriaArxiu)
        Me.grpDestinació.Controls.Add(Me.Label8)
        Me.grpDestinació.Controls.Add(Me.optFormatTXT)
        Me.grpDestinació.Controls.Add(Me.optFormatXLS)
        Me.grpDestinació.Controls.Add(Me.optFormatCSV)
        Me.grpDestinació.Controls.Add(Me.Label7)
        Me.grpDestinació.Location = New System.Drawing.Point(12, 138)
        Me.grpDestinació.Name = "grpDestinació"
        Me.grpDestinació.Size = New System.Drawing.Size(670, 122)
        Me.grpDestinació.TabIndex = 172
        Me.grpDestinació.TabStop = False
        Me.grpDestinació.Tag = "5930"
        Me.grpDestinació.Text = "Destinació"
        '
        'txtNouFitxer
        '
        Me.txtNouFitxer.Location = New System.Drawing.Point(148, 87)
        Me.txtNouFitxer.Name = "txtNouFitxer"
        Me.txtNouFitxer.Size = New System.Drawing.Size(505, 20)
        Me.txtNouFitxer.TabIndex = 6
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(120, 85)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 5
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "Arxiu{ES}Archivo"
        Me.Label8.Text = "Arxiu"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optFormatTXT
        '
        Me.optFormatTXT.AutoSize = True
        Me.optFormatTXT.Location = New System.Drawing.Point(108, 62)
        Me.optFormatTXT.Name = "optFormatTXT"
        Me.optFormatTXT.Size = New System.Drawing.Size(103, 17)
        Me.optFormatTXT.TabIndex = 3
        Me.optFormatTXT.Tag = "5930.011"
        Me.optFormatTXT.Text = "Arxiu de text (txt)"
        Me.optFormatTXT.UseVisualStyleBackColor = True
        Me.optFormatTXT.Visible = False
        '
        'optFormatXLS
        '
        Me.optFormatXLS.AutoSize = True
        Me.optFormatXLS.Checked = True
        Me.optFormatXLS.Location = New System.Drawing.Point(108, 16)
        Me.optFormatXLS.Name = "optFormatXLS"
        Me.optFormatXLS.Size = New System.Drawing.Size(137, 17)
        Me.optFormatXLS.TabIndex = 2
        Me.optFormatXLS.TabStop = True
        Me.optFormatXLS.Tag = "5930.012"
        Me.optFormatXLS.Text = "Full de càlcul Excel (xls)"
        Me.optFormatXLS.UseVisualStyleBackColor = True
        '
        'optFormatCSV
        '
        Me.optFormatCSV.AutoSize = True
        Me.optFormatCSV.Location = New System.Drawing.Point(108, 39)
        Me.optFormatCSV.Name = "optFormatCSV"
        Me.optFormatCSV.Size = New System.Drawing.Size(192, 17)
        Me.optFormatCSV.TabIndex = 1
        Me.optFormatCSV.Tag = "5930.015"
        Me.optFormatCSV.Text = "Arxiu de text compatible Excel (csv)"
        Me.optFormatCSV.UseVisualStyleBackColor = True
        Me.optFormatCSV.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "5930.01"
        Me.Label7.Text = "Format :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpOrigen
        '
        Me.grpOrigen.Controls.Add(Me.chkQueTnguinMoviments)
        Me.grpOrigen.Controls.Add(Me.btnTriaCompteZ)
        Me.grpOrigen.Controls.Add(Me.btnTriaCompteA)
        Me.grpOrigen.Controls.Add(Me.txtCodiZ)
        Me.grpOrigen.Controls.Add(Me.lblCodiZ)
        Me.grpOrigen.Controls.Add(Me.txtCodiA)
        Me.grpOrigen.Controls.Add(Me.lblCodiA)
        Me.grpOrigen.Location = New System.Drawing.Point(12, 12)
        Me.grpOrigen.Name = "grpOrigen"
        Me.grpOrigen.Size = New System.Drawing.Size(670, 120)
        Me.grpOrigen.TabIndex = 170
        Me.grpOrigen.TabStop = False
        Me.grpOrigen.Tag = "5910"
        Me.grpOrigen.Text = "Origen"
        '
        'chkQueTnguinMoviments
        '
        Me.chkQueTnguinMoviments.AutoSize = True
        Me.chkQueTnguinMoviments.Checked = True
        Me.chkQueTnguinMoviments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQueTnguinMoviments.Location = New System.Drawing.Point(160, 75)
        Me.chkQueTnguinMoviments.Name = "chkQueTnguinMoviments"
        Me.chkQueTnguinMoviments.Size = New System.Drawing.Size(183, 17)
        Me.chkQueTnguinMoviments.TabIndex = 12
        Me.chkQueTnguinMoviments.Tag = "Només els que tinguin moviments{ES}Solo los que tengan movimientos"
        Me.chkQueTnguinMoviments.Text = "Només els que tinguin moviments"
        Me.chkQueTnguinMoviments.UseVisualStyleBackColor = True
        '
        'btnTriaCompteZ
        '
        Me.btnTriaCompteZ.AutoSize = True
        Me.btnTriaCompteZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteZ.Image = CType(resources.GetObject("btnTriaCompteZ.Image"), System.Drawing.Image)
        Me.btnTriaCompteZ.Location = New System.Drawing.Point(268, 47)
        Me.btnTriaCompteZ.Name = "btnTriaCompteZ"
        Me.btnTriaCompteZ.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteZ.TabIndex = 11
        Me.btnTriaCompteZ.UseVisualStyleBackColor = True
        '
        'btnTriaCompteA
        '
        Me.btnTriaCompteA.AutoSize = True
        Me.btnTriaCompteA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompteA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompteA.Image = CType(resources.GetObject("btnTriaCompteA.Image"), System.Drawing.Image)
        Me.btnTriaCompteA.Location = New System.Drawing.Point(268, 23)
        Me.btnTriaCompteA.Name = "btnTriaCompteA"
        Me.btnTriaCompteA.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompteA.TabIndex = 8
        Me.btnTriaCompteA.UseVisualStyleBackColor = True
        '
        'txtCodiZ
        '
        Me.txtCodiZ.Location = New System.Drawing.Point(160, 49)
        Me.txtCodiZ.MaxLength = 18
        Me.txtCodiZ.Name = "txtCodiZ"
        Me.txtCodiZ.Size = New System.Drawing.Size(102, 20)
        Me.txtCodiZ.TabIndex = 10
        Me.txtCodiZ.Text = "5"
        '
        'lblCodiZ
        '
        Me.lblCodiZ.Location = New System.Drawing.Point(10, 50)
        Me.lblCodiZ.Name = "lblCodiZ"
        Me.lblCodiZ.Size = New System.Drawing.Size(148, 17)
        Me.lblCodiZ.TabIndex = 9
        Me.lblCodiZ.Tag = "9.012"
        Me.lblCodiZ.Text = "compte superior"
        Me.lblCodiZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodiA
        '
        Me.txtCodiA.Location = New System.Drawing.Point(160, 25)
        Me.txtCodiA.MaxLength = 18
        Me.txtCodiA.Name = "txtCodiA"
        Me.txtCodiA.Size = New System.Drawing.Size(102, 20)
        Me.txtCodiA.TabIndex = 7
        Me.txtCodiA.Text = "4"
        '
        'lblCodiA
        '
        Me.lblCodiA.Location = New System.Drawing.Point(7, 26)
        Me.lblCodiA.Name = "lblCodiA"
        Me.lblCodiA.Size = New System.Drawing.Size(151, 17)
        Me.lblCodiA.TabIndex = 6
        Me.lblCodiA.Tag = "9.011"
        Me.lblCodiA.Text = "compte inferior"
        Me.lblCodiA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(9, 297)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(13, 13)
        Me.lblProcésEnCurs.TabIndex = 175
        Me.lblProcésEnCurs.Text = "--"
        '
        'frmExportarDadesFiscals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 316)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.lblCancelarElProcés)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.grpDestinació)
        Me.Controls.Add(Me.grpOrigen)
        Me.MaximumSize = New System.Drawing.Size(700, 355)
        Me.MinimumSize = New System.Drawing.Size(700, 355)
        Me.Name = "frmExportarDadesFiscals"
        Me.KeyPreview = True
        Me.Text = "Exportar Dades Fiscals"
        Me.grpDestinació.ResumeLayout(False)
        Me.grpDestinació.PerformLayout()
        Me.grpOrigen.ResumeLayout(False)
        Me.grpOrigen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCancelarElProcés As System.Windows.Forms.Label
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents grpDestinació As System.Windows.Forms.GroupBox
    Friend WithEvents txtNouFitxer As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optFormatTXT As System.Windows.Forms.RadioButton
    Friend WithEvents optFormatXLS As System.Windows.Forms.RadioButton
    Friend WithEvents optFormatCSV As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grpOrigen As System.Windows.Forms.GroupBox
    Friend WithEvents chkQueTnguinMoviments As System.Windows.Forms.CheckBox
    Friend WithEvents btnTriaCompteZ As System.Windows.Forms.Button
    Friend WithEvents btnTriaCompteA As System.Windows.Forms.Button
    Friend WithEvents txtCodiZ As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiZ As System.Windows.Forms.Label
    Friend WithEvents txtCodiA As System.Windows.Forms.TextBox
    Friend WithEvents lblCodiA As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
End Class
