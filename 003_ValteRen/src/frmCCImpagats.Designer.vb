<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCImpagats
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCImpagats))
        Me.grpAssentament = New System.Windows.Forms.GroupBox
        Me.txtMostra = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.lblMonedaActual = New System.Windows.Forms.Label
        Me.txtCarImport = New System.Windows.Forms.TextBox
        Me.lblImport = New System.Windows.Forms.Label
        Me.dtpData = New System.Windows.Forms.DateTimePicker
        Me.lblData = New System.Windows.Forms.Label
        Me.txtDescripcio = New System.Windows.Forms.TextBox
        Me.lblDescripcio = New System.Windows.Forms.Label
        Me.lblCaixaNom = New System.Windows.Forms.Label
        Me.lblClientNom = New System.Windows.Forms.Label
        Me.txtClient = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpEfecte = New System.Windows.Forms.GroupBox
        Me.lblÚltimaRemesa = New System.Windows.Forms.Label
        Me.lblÚltimCobrament = New System.Windows.Forms.Label
        Me.txtCarDataSituació = New System.Windows.Forms.TextBox
        Me.btnTriaEfecte = New System.Windows.Forms.Button
        Me.txtCarSituació = New System.Windows.Forms.TextBox
        Me.lblFiltre2 = New System.Windows.Forms.Label
        Me.txtFacDivisa = New System.Windows.Forms.TextBox
        Me.txtCarImportDivisa = New System.Windows.Forms.TextBox
        Me.lblImportDivisa = New System.Windows.Forms.Label
        Me.txtSerie_Factura_Efecte = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnTriaCaixa = New System.Windows.Forms.Button
        Me.txtCaixa = New System.Windows.Forms.TextBox
        Me.btnTriaClient = New System.Windows.Forms.Button
        Me.lblClientDescompte = New System.Windows.Forms.Label
        Me.lblClientDescompteNom = New System.Windows.Forms.Label
        Me.lblCaixaDescompteNom = New System.Windows.Forms.Label
        Me.lblCaixaDescompte = New System.Windows.Forms.Label
        Me.grpAssentament.SuspendLayout()
        Me.grpEfecte.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAssentament
        '
        Me.grpAssentament.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAssentament.Controls.Add(Me.txtMostra)
        Me.grpAssentament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAssentament.ForeColor = System.Drawing.Color.Navy
        Me.grpAssentament.Location = New System.Drawing.Point(2, 240)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(646, 159)
        Me.grpAssentament.TabIndex = 10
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
        Me.txtMostra.Location = New System.Drawing.Point(4, 13)
        Me.txtMostra.Multiline = True
        Me.txtMostra.Name = "txtMostra"
        Me.txtMostra.ReadOnly = True
        Me.txtMostra.Size = New System.Drawing.Size(636, 139)
        Me.txtMostra.TabIndex = 0
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(477, 405)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 41)
        Me.btnCancelar.TabIndex = 11
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(559, 405)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 41)
        Me.btnAcceptar.TabIndex = 12
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(408, 9)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 5
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCarImport
        '
        Me.txtCarImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarImport.Location = New System.Drawing.Point(315, 9)
        Me.txtCarImport.Name = "txtCarImport"
        Me.txtCarImport.ReadOnly = True
        Me.txtCarImport.Size = New System.Drawing.Size(87, 20)
        Me.txtCarImport.TabIndex = 4
        Me.txtCarImport.TabStop = False
        Me.txtCarImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(261, 9)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 3
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpData
        '
        Me.dtpData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(62, 5)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(101, 20)
        Me.dtpData.TabIndex = 1
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(16, 5)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 0
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescripcio
        '
        Me.txtDescripcio.Location = New System.Drawing.Point(96, 214)
        Me.txtDescripcio.MaxLength = 35
        Me.txtDescripcio.Name = "txtDescripcio"
        Me.txtDescripcio.Size = New System.Drawing.Size(300, 20)
        Me.txtDescripcio.TabIndex = 9
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(5, 217)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(85, 13)
        Me.lblDescripcio.TabIndex = 8
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCaixaNom
        '
        Me.lblCaixaNom.AutoSize = True
        Me.lblCaixaNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaixaNom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaixaNom.Location = New System.Drawing.Point(101, 22)
        Me.lblCaixaNom.Name = "lblCaixaNom"
        Me.lblCaixaNom.Size = New System.Drawing.Size(13, 13)
        Me.lblCaixaNom.TabIndex = 2
        Me.lblCaixaNom.Text = "_"
        '
        'lblClientNom
        '
        Me.lblClientNom.AutoSize = True
        Me.lblClientNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientNom.ForeColor = System.Drawing.Color.Navy
        Me.lblClientNom.Location = New System.Drawing.Point(362, 7)
        Me.lblClientNom.Name = "lblClientNom"
        Me.lblClientNom.Size = New System.Drawing.Size(13, 13)
        Me.lblClientNom.TabIndex = 5
        Me.lblClientNom.Tag = ""
        Me.lblClientNom.Text = "_"
        '
        'txtClient
        '
        Me.txtClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClient.Location = New System.Drawing.Point(274, 4)
        Me.txtClient.MaxLength = 9
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(63, 20)
        Me.txtClient.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(220, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "42"
        Me.Label1.Text = "Client"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpEfecte
        '
        Me.grpEfecte.Controls.Add(Me.lblÚltimaRemesa)
        Me.grpEfecte.Controls.Add(Me.lblÚltimCobrament)
        Me.grpEfecte.Controls.Add(Me.txtCarDataSituació)
        Me.grpEfecte.Controls.Add(Me.btnTriaEfecte)
        Me.grpEfecte.Controls.Add(Me.txtCarSituació)
        Me.grpEfecte.Controls.Add(Me.lblFiltre2)
        Me.grpEfecte.Controls.Add(Me.txtFacDivisa)
        Me.grpEfecte.Controls.Add(Me.txtCarImportDivisa)
        Me.grpEfecte.Controls.Add(Me.lblImportDivisa)
        Me.grpEfecte.Controls.Add(Me.txtSerie_Factura_Efecte)
        Me.grpEfecte.Controls.Add(Me.Label2)
        Me.grpEfecte.Controls.Add(Me.txtCarImport)
        Me.grpEfecte.Controls.Add(Me.lblImport)
        Me.grpEfecte.Controls.Add(Me.lblMonedaActual)
        Me.grpEfecte.ForeColor = System.Drawing.Color.Navy
        Me.grpEfecte.Location = New System.Drawing.Point(6, 47)
        Me.grpEfecte.Name = "grpEfecte"
        Me.grpEfecte.Size = New System.Drawing.Size(545, 93)
        Me.grpEfecte.TabIndex = 6
        Me.grpEfecte.TabStop = False
        Me.grpEfecte.Tag = "Efecte{ES}Efecto"
        Me.grpEfecte.Text = "Efecte"
        '
        'lblÚltimaRemesa
        '
        Me.lblÚltimaRemesa.AutoSize = True
        Me.lblÚltimaRemesa.ForeColor = System.Drawing.Color.DimGray
        Me.lblÚltimaRemesa.Location = New System.Drawing.Point(184, 74)
        Me.lblÚltimaRemesa.Name = "lblÚltimaRemesa"
        Me.lblÚltimaRemesa.Size = New System.Drawing.Size(10, 13)
        Me.lblÚltimaRemesa.TabIndex = 13
        Me.lblÚltimaRemesa.Text = "-"
        '
        'lblÚltimCobrament
        '
        Me.lblÚltimCobrament.AutoSize = True
        Me.lblÚltimCobrament.ForeColor = System.Drawing.Color.DimGray
        Me.lblÚltimCobrament.Location = New System.Drawing.Point(184, 61)
        Me.lblÚltimCobrament.Name = "lblÚltimCobrament"
        Me.lblÚltimCobrament.Size = New System.Drawing.Size(10, 13)
        Me.lblÚltimCobrament.TabIndex = 12
        Me.lblÚltimCobrament.Text = "-"
        '
        'txtCarDataSituació
        '
        Me.txtCarDataSituació.Location = New System.Drawing.Point(106, 58)
        Me.txtCarDataSituació.Name = "txtCarDataSituació"
        Me.txtCarDataSituació.ReadOnly = True
        Me.txtCarDataSituació.Size = New System.Drawing.Size(72, 20)
        Me.txtCarDataSituació.TabIndex = 11
        Me.txtCarDataSituació.TabStop = False
        Me.txtCarDataSituació.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnTriaEfecte
        '
        Me.btnTriaEfecte.AutoSize = True
        Me.btnTriaEfecte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaEfecte.Image = CType(resources.GetObject("btnTriaEfecte.Image"), System.Drawing.Image)
        Me.btnTriaEfecte.Location = New System.Drawing.Point(235, 7)
        Me.btnTriaEfecte.Name = "btnTriaEfecte"
        Me.btnTriaEfecte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaEfecte.TabIndex = 2
        Me.btnTriaEfecte.TabStop = False
        Me.btnTriaEfecte.UseVisualStyleBackColor = True
        '
        'txtCarSituació
        '
        Me.txtCarSituació.Location = New System.Drawing.Point(81, 58)
        Me.txtCarSituació.Name = "txtCarSituació"
        Me.txtCarSituació.ReadOnly = True
        Me.txtCarSituació.Size = New System.Drawing.Size(23, 20)
        Me.txtCarSituació.TabIndex = 10
        Me.txtCarSituació.TabStop = False
        '
        'lblFiltre2
        '
        Me.lblFiltre2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltre2.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre2.Location = New System.Drawing.Point(12, 58)
        Me.lblFiltre2.Name = "lblFiltre2"
        Me.lblFiltre2.Size = New System.Drawing.Size(63, 18)
        Me.lblFiltre2.TabIndex = 9
        Me.lblFiltre2.Tag = "83"
        Me.lblFiltre2.Text = "Situació"
        Me.lblFiltre2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFacDivisa
        '
        Me.txtFacDivisa.Location = New System.Drawing.Point(408, 35)
        Me.txtFacDivisa.Name = "txtFacDivisa"
        Me.txtFacDivisa.ReadOnly = True
        Me.txtFacDivisa.Size = New System.Drawing.Size(36, 20)
        Me.txtFacDivisa.TabIndex = 8
        Me.txtFacDivisa.TabStop = False
        '
        'txtCarImportDivisa
        '
        Me.txtCarImportDivisa.Location = New System.Drawing.Point(315, 35)
        Me.txtCarImportDivisa.Name = "txtCarImportDivisa"
        Me.txtCarImportDivisa.ReadOnly = True
        Me.txtCarImportDivisa.Size = New System.Drawing.Size(87, 20)
        Me.txtCarImportDivisa.TabIndex = 7
        Me.txtCarImportDivisa.TabStop = False
        Me.txtCarImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImportDivisa
        '
        Me.lblImportDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblImportDivisa.Location = New System.Drawing.Point(215, 38)
        Me.lblImportDivisa.Name = "lblImportDivisa"
        Me.lblImportDivisa.Size = New System.Drawing.Size(94, 18)
        Me.lblImportDivisa.TabIndex = 6
        Me.lblImportDivisa.Tag = "16"
        Me.lblImportDivisa.Text = "Import Div."
        Me.lblImportDivisa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSerie_Factura_Efecte
        '
        Me.txtSerie_Factura_Efecte.Location = New System.Drawing.Point(96, 9)
        Me.txtSerie_Factura_Efecte.Name = "txtSerie_Factura_Efecte"
        Me.txtSerie_Factura_Efecte.ReadOnly = True
        Me.txtSerie_Factura_Efecte.Size = New System.Drawing.Size(136, 20)
        Me.txtSerie_Factura_Efecte.TabIndex = 1
        Me.txtSerie_Factura_Efecte.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "Factura . Efecte{ES}Factura . Efecto"
        Me.Label2.Text = "Factura . Efecte"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblCaixaDescompteNom)
        Me.GroupBox2.Controls.Add(Me.lblCaixaDescompte)
        Me.GroupBox2.Controls.Add(Me.btnTriaCaixa)
        Me.GroupBox2.Controls.Add(Me.txtCaixa)
        Me.GroupBox2.Controls.Add(Me.lblCaixaNom)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(8, 146)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(543, 62)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "Caixa{ES}Caja"
        Me.GroupBox2.Text = "Caixa"
        '
        'btnTriaCaixa
        '
        Me.btnTriaCaixa.AutoSize = True
        Me.btnTriaCaixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCaixa.Image = CType(resources.GetObject("btnTriaCaixa.Image"), System.Drawing.Image)
        Me.btnTriaCaixa.Location = New System.Drawing.Point(73, 18)
        Me.btnTriaCaixa.Name = "btnTriaCaixa"
        Me.btnTriaCaixa.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCaixa.TabIndex = 1
        Me.btnTriaCaixa.TabStop = False
        Me.btnTriaCaixa.UseVisualStyleBackColor = True
        '
        'txtCaixa
        '
        Me.txtCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaixa.Location = New System.Drawing.Point(10, 19)
        Me.txtCaixa.MaxLength = 9
        Me.txtCaixa.Name = "txtCaixa"
        Me.txtCaixa.Size = New System.Drawing.Size(63, 20)
        Me.txtCaixa.TabIndex = 0
        '
        'btnTriaClient
        '
        Me.btnTriaClient.AutoSize = True
        Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
        Me.btnTriaClient.Location = New System.Drawing.Point(337, 3)
        Me.btnTriaClient.Name = "btnTriaClient"
        Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaClient.TabIndex = 4
        Me.btnTriaClient.TabStop = False
        Me.btnTriaClient.UseVisualStyleBackColor = True
        '
        'lblClientDescompte
        '
        Me.lblClientDescompte.AutoSize = True
        Me.lblClientDescompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientDescompte.ForeColor = System.Drawing.Color.Navy
        Me.lblClientDescompte.Location = New System.Drawing.Point(277, 26)
        Me.lblClientDescompte.Name = "lblClientDescompte"
        Me.lblClientDescompte.Size = New System.Drawing.Size(13, 13)
        Me.lblClientDescompte.TabIndex = 13
        Me.lblClientDescompte.Tag = ""
        Me.lblClientDescompte.Text = "_"
        '
        'lblClientDescompteNom
        '
        Me.lblClientDescompteNom.AutoSize = True
        Me.lblClientDescompteNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientDescompteNom.ForeColor = System.Drawing.Color.Navy
        Me.lblClientDescompteNom.Location = New System.Drawing.Point(362, 26)
        Me.lblClientDescompteNom.Name = "lblClientDescompteNom"
        Me.lblClientDescompteNom.Size = New System.Drawing.Size(13, 13)
        Me.lblClientDescompteNom.TabIndex = 14
        Me.lblClientDescompteNom.Tag = ""
        Me.lblClientDescompteNom.Text = "_"
        '
        'lblCaixaDescompteNom
        '
        Me.lblCaixaDescompteNom.AutoSize = True
        Me.lblCaixaDescompteNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaixaDescompteNom.ForeColor = System.Drawing.Color.Navy
        Me.lblCaixaDescompteNom.Location = New System.Drawing.Point(101, 41)
        Me.lblCaixaDescompteNom.Name = "lblCaixaDescompteNom"
        Me.lblCaixaDescompteNom.Size = New System.Drawing.Size(13, 13)
        Me.lblCaixaDescompteNom.TabIndex = 16
        Me.lblCaixaDescompteNom.Tag = ""
        Me.lblCaixaDescompteNom.Text = "_"
        '
        'lblCaixaDescompte
        '
        Me.lblCaixaDescompte.AutoSize = True
        Me.lblCaixaDescompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaixaDescompte.ForeColor = System.Drawing.Color.Navy
        Me.lblCaixaDescompte.Location = New System.Drawing.Point(13, 41)
        Me.lblCaixaDescompte.Name = "lblCaixaDescompte"
        Me.lblCaixaDescompte.Size = New System.Drawing.Size(13, 13)
        Me.lblCaixaDescompte.TabIndex = 15
        Me.lblCaixaDescompte.Tag = ""
        Me.lblCaixaDescompte.Text = "_"
        '
        'frmCCImpagats
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 458)
        Me.Controls.Add(Me.lblClientDescompteNom)
        Me.Controls.Add(Me.lblClientDescompte)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpEfecte)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblClientNom)
        Me.Controls.Add(Me.btnTriaClient)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.dtpData)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.txtDescripcio)
        Me.Controls.Add(Me.lblDescripcio)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCCImpagats"
        Me.Tag = "Notificació d'impagats{ES}Notificación de impagados"
        Me.Text = "Notificació d'impagats"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.grpEfecte.ResumeLayout(False)
        Me.grpEfecte.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpAssentament As System.Windows.Forms.GroupBox
    Friend WithEvents txtMostra As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblMonedaActual As System.Windows.Forms.Label
    Friend WithEvents txtCarImport As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents txtDescripcio As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents lblCaixaNom As System.Windows.Forms.Label
    Friend WithEvents lblClientNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaClient As System.Windows.Forms.Button
    Friend WithEvents txtClient As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpEfecte As System.Windows.Forms.GroupBox
    Friend WithEvents txtSerie_Factura_Efecte As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFacDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtCarImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDivisa As System.Windows.Forms.Label
    Friend WithEvents txtCarSituació As System.Windows.Forms.TextBox
    Friend WithEvents lblFiltre2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTriaCaixa As System.Windows.Forms.Button
    Friend WithEvents txtCaixa As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaEfecte As System.Windows.Forms.Button
    Friend WithEvents txtCarDataSituació As System.Windows.Forms.TextBox
    Friend WithEvents lblÚltimCobrament As System.Windows.Forms.Label
    Friend WithEvents lblÚltimaRemesa As System.Windows.Forms.Label
    Friend WithEvents lblCaixaDescompteNom As System.Windows.Forms.Label
    Friend WithEvents lblCaixaDescompte As System.Windows.Forms.Label
    Friend WithEvents lblClientDescompte As System.Windows.Forms.Label
    Friend WithEvents lblClientDescompteNom As System.Windows.Forms.Label

End Class
