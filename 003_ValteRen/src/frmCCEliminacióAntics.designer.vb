<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCEliminacióAntics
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpDataEliminació = New System.Windows.Forms.DateTimePicker()
        Me.chkCobraments = New System.Windows.Forms.CheckBox()
        Me.chkRemeses = New System.Windows.Forms.CheckBox()
        Me.chkDescomptes = New System.Windows.Forms.CheckBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.chkCartera = New System.Windows.Forms.CheckBox()
        Me.chkXecs = New System.Windows.Forms.CheckBox()
        Me.chkIngressos = New System.Windows.Forms.CheckBox()
        Me.lblProgrés = New System.Windows.Forms.Label()
        Me.lblCob = New System.Windows.Forms.Label()
        Me.lblRem = New System.Windows.Forms.Label()
        Me.lblIng = New System.Windows.Forms.Label()
        Me.lblDes = New System.Windows.Forms.Label()
        Me.lblCar = New System.Windows.Forms.Label()
        Me.lblXec = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(25, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Eliminació d'elements anteriors a{ES}Eliminación de elementos anteriores a"
        Me.Label1.Text = "Eliminació d'elements anteriors a"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDataEliminació
        '
        Me.dtpDataEliminació.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataEliminació.Location = New System.Drawing.Point(230, 32)
        Me.dtpDataEliminació.Name = "dtpDataEliminació"
        Me.dtpDataEliminació.Size = New System.Drawing.Size(84, 20)
        Me.dtpDataEliminació.TabIndex = 1
        '
        'chkCobraments
        '
        Me.chkCobraments.AutoSize = True
        Me.chkCobraments.Checked = True
        Me.chkCobraments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCobraments.Location = New System.Drawing.Point(41, 72)
        Me.chkCobraments.Name = "chkCobraments"
        Me.chkCobraments.Size = New System.Drawing.Size(160, 17)
        Me.chkCobraments.TabIndex = 2
        Me.chkCobraments.Tag = "Cobraments (comptabilitzats){ES}Cobros {contabilizados}"
        Me.chkCobraments.Text = "Cobraments (comptabilitzats)"
        Me.chkCobraments.UseVisualStyleBackColor = True
        '
        'chkRemeses
        '
        Me.chkRemeses.AutoSize = True
        Me.chkRemeses.Checked = True
        Me.chkRemeses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRemeses.Location = New System.Drawing.Point(41, 95)
        Me.chkRemeses.Name = "chkRemeses"
        Me.chkRemeses.Size = New System.Drawing.Size(224, 17)
        Me.chkRemeses.TabIndex = 3
        Me.chkRemeses.Tag = "Remeses al cobrament  (comptabilitzades){ES}Remesas al cobro (contabilizadas)"
        Me.chkRemeses.Text = "Remeses al cobrament  (comptabilitzades)"
        Me.chkRemeses.UseVisualStyleBackColor = True
        '
        'chkDescomptes
        '
        Me.chkDescomptes.AutoSize = True
        Me.chkDescomptes.Checked = True
        Me.chkDescomptes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDescomptes.Location = New System.Drawing.Point(41, 118)
        Me.chkDescomptes.Name = "chkDescomptes"
        Me.chkDescomptes.Size = New System.Drawing.Size(258, 17)
        Me.chkDescomptes.TabIndex = 4
        Me.chkDescomptes.Tag = "Remeses al descompte  (comptabilitz. i cobrades){ES}Remesas al descuento (contabi" & _
    "liz. y cobradas)"
        Me.chkDescomptes.Text = "Remeses al descompte  (comptabilitz. i cobrades)"
        Me.chkDescomptes.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(214, 252)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 28)
        Me.btnCancelar.TabIndex = 15
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(296, 252)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 28)
        Me.btnAcceptar.TabIndex = 16
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'chkCartera
        '
        Me.chkCartera.AutoSize = True
        Me.chkCartera.Checked = True
        Me.chkCartera.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCartera.Location = New System.Drawing.Point(41, 187)
        Me.chkCartera.Name = "chkCartera"
        Me.chkCartera.Size = New System.Drawing.Size(195, 17)
        Me.chkCartera.TabIndex = 7
        Me.chkCartera.Tag = "Factures i els seus efectes (cobrats){ES}Facturas y sus efectos (cobrados)"
        Me.chkCartera.Text = "Factures i els seus efectes (cobrats)"
        Me.chkCartera.UseVisualStyleBackColor = True
        '
        'chkXecs
        '
        Me.chkXecs.AutoSize = True
        Me.chkXecs.Checked = True
        Me.chkXecs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXecs.Location = New System.Drawing.Point(41, 164)
        Me.chkXecs.Name = "chkXecs"
        Me.chkXecs.Size = New System.Drawing.Size(94, 17)
        Me.chkXecs.TabIndex = 6
        Me.chkXecs.Tag = "Xecs (cobrats){ES}Cheques (cobrados)"
        Me.chkXecs.Text = "Xecs (cobrats)"
        Me.chkXecs.UseVisualStyleBackColor = True
        '
        'chkIngressos
        '
        Me.chkIngressos.AutoSize = True
        Me.chkIngressos.Checked = True
        Me.chkIngressos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIngressos.Location = New System.Drawing.Point(41, 141)
        Me.chkIngressos.Name = "chkIngressos"
        Me.chkIngressos.Size = New System.Drawing.Size(189, 17)
        Me.chkIngressos.TabIndex = 5
        Me.chkIngressos.Tag = "Ingressos de xecs (comptabilitzats){ES}Ingresos de cheques {contabilizados}"
        Me.chkIngressos.Text = "Ingressos de xecs (comptabilitzats)"
        Me.chkIngressos.UseVisualStyleBackColor = True
        '
        'lblProgrés
        '
        Me.lblProgrés.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgrés.Location = New System.Drawing.Point(12, 219)
        Me.lblProgrés.Name = "lblProgrés"
        Me.lblProgrés.Size = New System.Drawing.Size(360, 23)
        Me.lblProgrés.TabIndex = 14
        Me.lblProgrés.Text = "-"
        Me.lblProgrés.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCob
        '
        Me.lblCob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCob.Location = New System.Drawing.Point(314, 75)
        Me.lblCob.Name = "lblCob"
        Me.lblCob.Size = New System.Drawing.Size(58, 14)
        Me.lblCob.TabIndex = 8
        Me.lblCob.Text = "0"
        Me.lblCob.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCob.Visible = False
        '
        'lblRem
        '
        Me.lblRem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRem.Location = New System.Drawing.Point(314, 98)
        Me.lblRem.Name = "lblRem"
        Me.lblRem.Size = New System.Drawing.Size(58, 14)
        Me.lblRem.TabIndex = 9
        Me.lblRem.Text = "0"
        Me.lblRem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRem.Visible = False
        '
        'lblIng
        '
        Me.lblIng.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIng.Location = New System.Drawing.Point(314, 144)
        Me.lblIng.Name = "lblIng"
        Me.lblIng.Size = New System.Drawing.Size(58, 14)
        Me.lblIng.TabIndex = 11
        Me.lblIng.Text = "0"
        Me.lblIng.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIng.Visible = False
        '
        'lblDes
        '
        Me.lblDes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDes.Location = New System.Drawing.Point(314, 121)
        Me.lblDes.Name = "lblDes"
        Me.lblDes.Size = New System.Drawing.Size(58, 14)
        Me.lblDes.TabIndex = 10
        Me.lblDes.Text = "0"
        Me.lblDes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDes.Visible = False
        '
        'lblCar
        '
        Me.lblCar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCar.Location = New System.Drawing.Point(314, 190)
        Me.lblCar.Name = "lblCar"
        Me.lblCar.Size = New System.Drawing.Size(58, 14)
        Me.lblCar.TabIndex = 13
        Me.lblCar.Text = "0"
        Me.lblCar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCar.Visible = False
        '
        'lblXec
        '
        Me.lblXec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblXec.Location = New System.Drawing.Point(314, 167)
        Me.lblXec.Name = "lblXec"
        Me.lblXec.Size = New System.Drawing.Size(58, 14)
        Me.lblXec.TabIndex = 12
        Me.lblXec.Text = "0"
        Me.lblXec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblXec.Visible = False
        '
        'frmCCEliminacióAntics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 292)
        Me.Controls.Add(Me.lblCar)
        Me.Controls.Add(Me.lblXec)
        Me.Controls.Add(Me.lblIng)
        Me.Controls.Add(Me.lblDes)
        Me.Controls.Add(Me.lblRem)
        Me.Controls.Add(Me.lblCob)
        Me.Controls.Add(Me.lblProgrés)
        Me.Controls.Add(Me.chkCartera)
        Me.Controls.Add(Me.chkXecs)
        Me.Controls.Add(Me.chkIngressos)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.chkDescomptes)
        Me.Controls.Add(Me.chkRemeses)
        Me.Controls.Add(Me.chkCobraments)
        Me.Controls.Add(Me.dtpDataEliminació)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 330)
        Me.Name = "frmCCEliminacióAntics"
        Me.Tag = "Eliminació d'elements antics{ES}Eliminación de elementos antiguos"
        Me.Text = "Eliminació d'elements antics"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDataEliminació As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCobraments As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemeses As System.Windows.Forms.CheckBox
    Friend WithEvents chkDescomptes As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents chkCartera As System.Windows.Forms.CheckBox
    Friend WithEvents chkXecs As System.Windows.Forms.CheckBox
    Friend WithEvents chkIngressos As System.Windows.Forms.CheckBox
    Friend WithEvents lblProgrés As System.Windows.Forms.Label
    Friend WithEvents lblCob As System.Windows.Forms.Label
    Friend WithEvents lblRem As System.Windows.Forms.Label
    Friend WithEvents lblIng As System.Windows.Forms.Label
    Friend WithEvents lblDes As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents lblXec As System.Windows.Forms.Label
End Class
