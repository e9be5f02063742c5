<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCFacturaAlta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCFacturaAlta))
        Me.lblClientNom = New System.Windows.Forms.Label()
        Me.txtFacClient = New System.Windows.Forms.TextBox()
        Me.lblFiltre5 = New System.Windows.Forms.Label()
        Me.btnTriaClient = New System.Windows.Forms.Button()
        Me.txtFacNúmero = New System.Windows.Forms.TextBox()
        Me.txtFacSerie = New System.Windows.Forms.TextBox()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.lblSèrie = New System.Windows.Forms.Label()
        Me.dtpFacData = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.btnTriaDivisa = New System.Windows.Forms.Button()
        Me.txtFacDivisa = New System.Windows.Forms.TextBox()
        Me.txtFacImportTotalDivisa = New System.Windows.Forms.TextBox()
        Me.lblImpDivisa = New System.Windows.Forms.Label()
        Me.lblMonedaActual = New System.Windows.Forms.Label()
        Me.txtFacImportTotal = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblClientNom
        '
        Me.lblClientNom.AutoSize = True
        Me.lblClientNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientNom.ForeColor = System.Drawing.Color.Navy
        Me.lblClientNom.Location = New System.Drawing.Point(160, 12)
        Me.lblClientNom.Name = "lblClientNom"
        Me.lblClientNom.Size = New System.Drawing.Size(13, 13)
        Me.lblClientNom.TabIndex = 20
        Me.lblClientNom.Tag = ""
        Me.lblClientNom.Text = "_"
        '
        'txtFacClient
        '
        Me.txtFacClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacClient.Location = New System.Drawing.Point(72, 9)
        Me.txtFacClient.MaxLength = 9
        Me.txtFacClient.Name = "txtFacClient"
        Me.txtFacClient.Size = New System.Drawing.Size(63, 20)
        Me.txtFacClient.TabIndex = 18
        '
        'lblFiltre5
        '
        Me.lblFiltre5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltre5.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre5.Location = New System.Drawing.Point(18, 12)
        Me.lblFiltre5.Name = "lblFiltre5"
        Me.lblFiltre5.Size = New System.Drawing.Size(52, 13)
        Me.lblFiltre5.TabIndex = 17
        Me.lblFiltre5.Tag = "42"
        Me.lblFiltre5.Text = "Client"
        Me.lblFiltre5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaClient
        '
        Me.btnTriaClient.AutoSize = True
        Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
        Me.btnTriaClient.Location = New System.Drawing.Point(135, 8)
        Me.btnTriaClient.Name = "btnTriaClient"
        Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClient.TabIndex = 19
        Me.btnTriaClient.TabStop = False
        Me.btnTriaClient.UseVisualStyleBackColor = True
        '
        'txtFacNúmero
        '
        Me.txtFacNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacNúmero.Location = New System.Drawing.Point(230, 35)
        Me.txtFacNúmero.Name = "txtFacNúmero"
        Me.txtFacNúmero.Size = New System.Drawing.Size(92, 20)
        Me.txtFacNúmero.TabIndex = 24
        Me.txtFacNúmero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFacSerie
        '
        Me.txtFacSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacSerie.Location = New System.Drawing.Point(72, 35)
        Me.txtFacSerie.Name = "txtFacSerie"
        Me.txtFacSerie.Size = New System.Drawing.Size(92, 20)
        Me.txtFacSerie.TabIndex = 22
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(167, 35)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(60, 18)
        Me.lblNúmero.TabIndex = 23
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Número"
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSèrie
        '
        Me.lblSèrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSèrie.ForeColor = System.Drawing.Color.Navy
        Me.lblSèrie.Location = New System.Drawing.Point(18, 35)
        Me.lblSèrie.Name = "lblSèrie"
        Me.lblSèrie.Size = New System.Drawing.Size(52, 18)
        Me.lblSèrie.TabIndex = 21
        Me.lblSèrie.Tag = "Sèrie{ES}Serie"
        Me.lblSèrie.Text = "Sèrie"
        Me.lblSèrie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpFacData
        '
        Me.dtpFacData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFacData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFacData.Location = New System.Drawing.Point(72, 61)
        Me.dtpFacData.Name = "dtpFacData"
        Me.dtpFacData.Size = New System.Drawing.Size(101, 20)
        Me.dtpFacData.TabIndex = 26
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(10, 61)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(60, 18)
        Me.lblData.TabIndex = 25
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaDivisa
        '
        Me.btnTriaDivisa.AutoSize = True
        Me.btnTriaDivisa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaDivisa.Image = CType(resources.GetObject("btnTriaDivisa.Image"), System.Drawing.Image)
        Me.btnTriaDivisa.Location = New System.Drawing.Point(201, 121)
        Me.btnTriaDivisa.Name = "btnTriaDivisa"
        Me.btnTriaDivisa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaDivisa.TabIndex = 33
        Me.btnTriaDivisa.TabStop = False
        Me.btnTriaDivisa.UseVisualStyleBackColor = True
        '
        'txtFacDivisa
        '
        Me.txtFacDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacDivisa.Location = New System.Drawing.Point(165, 122)
        Me.txtFacDivisa.Name = "txtFacDivisa"
        Me.txtFacDivisa.Size = New System.Drawing.Size(35, 20)
        Me.txtFacDivisa.TabIndex = 32
        '
        'txtFacImportTotalDivisa
        '
        Me.txtFacImportTotalDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacImportTotalDivisa.Location = New System.Drawing.Point(72, 122)
        Me.txtFacImportTotalDivisa.Name = "txtFacImportTotalDivisa"
        Me.txtFacImportTotalDivisa.Size = New System.Drawing.Size(92, 20)
        Me.txtFacImportTotalDivisa.TabIndex = 31
        Me.txtFacImportTotalDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImpDivisa
        '
        Me.lblImpDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImpDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblImpDivisa.Location = New System.Drawing.Point(2, 122)
        Me.lblImpDivisa.Name = "lblImpDivisa"
        Me.lblImpDivisa.Size = New System.Drawing.Size(68, 18)
        Me.lblImpDivisa.TabIndex = 30
        Me.lblImpDivisa.Tag = ""
        Me.lblImpDivisa.Text = "Imp. Divisa"
        Me.lblImpDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(165, 100)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 29
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFacImportTotal
        '
        Me.txtFacImportTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFacImportTotal.Location = New System.Drawing.Point(72, 96)
        Me.txtFacImportTotal.Name = "txtFacImportTotal"
        Me.txtFacImportTotal.Size = New System.Drawing.Size(92, 20)
        Me.txtFacImportTotal.TabIndex = 28
        Me.txtFacImportTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(2, 100)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(68, 18)
        Me.lblImport.TabIndex = 27
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(296, 89)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 27)
        Me.btnCancelar.TabIndex = 156
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(296, 122)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 27)
        Me.btnAcceptar.TabIndex = 155
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'frmCCFacturaAlta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 161)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.btnTriaDivisa)
        Me.Controls.Add(Me.txtFacDivisa)
        Me.Controls.Add(Me.txtFacImportTotalDivisa)
        Me.Controls.Add(Me.lblImpDivisa)
        Me.Controls.Add(Me.lblMonedaActual)
        Me.Controls.Add(Me.txtFacImportTotal)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpFacData)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.txtFacNúmero)
        Me.Controls.Add(Me.txtFacSerie)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.lblSèrie)
        Me.Controls.Add(Me.lblClientNom)
        Me.Controls.Add(Me.btnTriaClient)
        Me.Controls.Add(Me.txtFacClient)
        Me.Controls.Add(Me.lblFiltre5)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "frmCCFacturaAlta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Nova factura{ES}Nueva factura"
        Me.Text = "Nova factura"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblClientNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaClient As System.Windows.Forms.Button
    Friend WithEvents txtFacClient As System.Windows.Forms.TextBox
    Friend WithEvents lblFiltre5 As System.Windows.Forms.Label
    Friend WithEvents txtFacNúmero As System.Windows.Forms.TextBox
    Friend WithEvents txtFacSerie As System.Windows.Forms.TextBox
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents lblSèrie As System.Windows.Forms.Label
    Friend WithEvents dtpFacData As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents btnTriaDivisa As System.Windows.Forms.Button
    Friend WithEvents txtFacDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtFacImportTotalDivisa As System.Windows.Forms.TextBox
    Friend WithEvents lblImpDivisa As System.Windows.Forms.Label
    Friend WithEvents lblMonedaActual As System.Windows.Forms.Label
    Friend WithEvents txtFacImportTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
End Class
