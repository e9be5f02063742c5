<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCRemesaImpagats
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
        Me.lblMonedaActual = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.txtDescripcio = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.grpAssentament = New System.Windows.Forms.GroupBox()
        Me.txtMostra = New System.Windows.Forms.TextBox()
        Me.lblNomBanc = New System.Windows.Forms.Label()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(362, 36)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 15
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImport
        '
        Me.txtImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport.Location = New System.Drawing.Point(267, 36)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.ReadOnly = True
        Me.txtImport.Size = New System.Drawing.Size(92, 20)
        Me.txtImport.TabIndex = 14
        Me.txtImport.TabStop = False
        Me.txtImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(216, 36)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 13
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(62, 10)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(101, 20)
        Me.dtpData.TabIndex = 12
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(16, 10)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 11
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripcio
        '
        Me.txtDescripcio.Location = New System.Drawing.Point(267, 10)
        Me.txtDescripcio.MaxLength = 35
        Me.txtDescripcio.Name = "txtDescripcio"
        Me.txtDescripcio.Size = New System.Drawing.Size(300, 20)
        Me.txtDescripcio.TabIndex = 17
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(176, 13)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(85, 13)
        Me.lblDescripcio.TabIndex = 16
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(584, 10)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 41)
        Me.btnCancelar.TabIndex = 104
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(666, 10)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 41)
        Me.btnAcceptar.TabIndex = 103
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'grpAssentament
        '
        Me.grpAssentament.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAssentament.Controls.Add(Me.txtMostra)
        Me.grpAssentament.Location = New System.Drawing.Point(0, 62)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(742, 334)
        Me.grpAssentament.TabIndex = 105
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "Assentament :{ES}Asiento :"
        Me.grpAssentament.Text = "Assentament :"
        '
        'txtMostra
        '
        Me.txtMostra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMostra.BackColor = System.Drawing.SystemColors.Control
        Me.txtMostra.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMostra.Location = New System.Drawing.Point(4, 14)
        Me.txtMostra.Multiline = True
        Me.txtMostra.Name = "txtMostra"
        Me.txtMostra.ReadOnly = True
        Me.txtMostra.Size = New System.Drawing.Size(732, 314)
        Me.txtMostra.TabIndex = 0
        '
        'lblNomBanc
        '
        Me.lblNomBanc.AutoSize = True
        Me.lblNomBanc.Location = New System.Drawing.Point(8, 38)
        Me.lblNomBanc.Name = "lblNomBanc"
        Me.lblNomBanc.Size = New System.Drawing.Size(64, 13)
        Me.lblNomBanc.TabIndex = 106
        Me.lblNomBanc.Text = "lblNomBanc"
        '
        'frmCCRemesaImpagats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 396)
        Me.Controls.Add(Me.lblNomBanc)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblMonedaActual)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.txtDescripcio)
        Me.Controls.Add(Me.lblDescripcio)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCRemesaImpagats"
        Me.Text = "Notificació d'impagats d'una remesa"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblMonedaActual As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents txtDescripcio As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents grpAssentament As System.Windows.Forms.GroupBox
    Friend WithEvents txtMostra As System.Windows.Forms.TextBox
    Friend WithEvents lblNomBanc As System.Windows.Forms.Label
End Class
