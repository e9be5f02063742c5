<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCFacturaFitxa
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
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCFacturaFitxa))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.lblSèrie = New System.Windows.Forms.Label()
    Me.grpFactura = New System.Windows.Forms.GroupBox()
    Me.btnRefresh = New System.Windows.Forms.Button()
    Me.btnComptabilitzarFactura = New System.Windows.Forms.Button()
    Me.btnConsultarAssentament = New System.Windows.Forms.Button()
    Me.btnModificarFactura = New System.Windows.Forms.Button()
    Me.btnEliminarFactura = New System.Windows.Forms.Button()
    Me.lblFacId = New System.Windows.Forms.Label()
    Me.lblSaldoClient = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtFacGerent = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.lblAgentNom = New System.Windows.Forms.Label()
    Me.btnTriaAgent = New System.Windows.Forms.Button()
    Me.txtFacAgent = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtFacGrup = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtFacObservacions = New System.Windows.Forms.TextBox()
    Me.lblFiltre4 = New System.Windows.Forms.Label()
    Me.lblDescompteNom = New System.Windows.Forms.Label()
    Me.btnTriaDescompte = New System.Windows.Forms.Button()
    Me.txtFacDescompte = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblClientNom = New System.Windows.Forms.Label()
    Me.btnTriaClient = New System.Windows.Forms.Button()
    Me.txtFacClient = New System.Windows.Forms.TextBox()
    Me.lblFiltre5 = New System.Windows.Forms.Label()
    Me.btnTriaDivisa = New System.Windows.Forms.Button()
    Me.txtFacDivisa = New System.Windows.Forms.TextBox()
    Me.txtFacImportTotalDivisa = New System.Windows.Forms.TextBox()
    Me.lblImpDivisa = New System.Windows.Forms.Label()
    Me.lblMonedaActual = New System.Windows.Forms.Label()
    Me.txtFacImportTotal = New System.Windows.Forms.TextBox()
    Me.dtpFacData = New System.Windows.Forms.DateTimePicker()
    Me.txtFacNúmero = New System.Windows.Forms.TextBox()
    Me.txtFacSerie = New System.Windows.Forms.TextBox()
    Me.lblImport = New System.Windows.Forms.Label()
    Me.lblData = New System.Windows.Forms.Label()
    Me.lblNúmero = New System.Windows.Forms.Label()
    Me.grpEfectes = New System.Windows.Forms.GroupBox()
    Me.lblDivisa = New System.Windows.Forms.Label()
    Me.lblTotalDivisa = New System.Windows.Forms.Label()
    Me.lblPendent = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.lblTotal = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.btnNouEfecte = New System.Windows.Forms.Button()
    Me.btnModificarEfecte = New System.Windows.Forms.Button()
    Me.btnEliminarEfecte = New System.Windows.Forms.Button()
    Me.dgv1 = New System.Windows.Forms.DataGridView()
    Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Label5 = New System.Windows.Forms.Label()
    Me.listCobraments = New System.Windows.Forms.ListBox()
    Me.grpFactura.SuspendLayout()
    Me.grpEfectes.SuspendLayout()
    CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblSèrie
    '
    Me.lblSèrie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSèrie.ForeColor = System.Drawing.Color.Navy
    Me.lblSèrie.Location = New System.Drawing.Point(95, 16)
    Me.lblSèrie.Name = "lblSèrie"
    Me.lblSèrie.Size = New System.Drawing.Size(52, 18)
    Me.lblSèrie.TabIndex = 0
    Me.lblSèrie.Tag = "Sèrie{ES}Serie"
    Me.lblSèrie.Text = "Sèrie"
    Me.lblSèrie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'grpFactura
    '
    Me.grpFactura.Controls.Add(Me.btnRefresh)
    Me.grpFactura.Controls.Add(Me.btnComptabilitzarFactura)
    Me.grpFactura.Controls.Add(Me.btnConsultarAssentament)
    Me.grpFactura.Controls.Add(Me.btnModificarFactura)
    Me.grpFactura.Controls.Add(Me.btnEliminarFactura)
    Me.grpFactura.Controls.Add(Me.lblFacId)
    Me.grpFactura.Controls.Add(Me.lblSaldoClient)
    Me.grpFactura.Controls.Add(Me.Label3)
    Me.grpFactura.Controls.Add(Me.Label1)
    Me.grpFactura.Controls.Add(Me.txtFacGerent)
    Me.grpFactura.Controls.Add(Me.Label8)
    Me.grpFactura.Controls.Add(Me.lblAgentNom)
    Me.grpFactura.Controls.Add(Me.btnTriaAgent)
    Me.grpFactura.Controls.Add(Me.txtFacAgent)
    Me.grpFactura.Controls.Add(Me.Label6)
    Me.grpFactura.Controls.Add(Me.txtFacGrup)
    Me.grpFactura.Controls.Add(Me.Label4)
    Me.grpFactura.Controls.Add(Me.txtFacObservacions)
    Me.grpFactura.Controls.Add(Me.lblFiltre4)
    Me.grpFactura.Controls.Add(Me.lblDescompteNom)
    Me.grpFactura.Controls.Add(Me.btnTriaDescompte)
    Me.grpFactura.Controls.Add(Me.txtFacDescompte)
    Me.grpFactura.Controls.Add(Me.Label2)
    Me.grpFactura.Controls.Add(Me.lblClientNom)
    Me.grpFactura.Controls.Add(Me.btnTriaClient)
    Me.grpFactura.Controls.Add(Me.txtFacClient)
    Me.grpFactura.Controls.Add(Me.lblFiltre5)
    Me.grpFactura.Controls.Add(Me.btnTriaDivisa)
    Me.grpFactura.Controls.Add(Me.txtFacDivisa)
    Me.grpFactura.Controls.Add(Me.txtFacImportTotalDivisa)
    Me.grpFactura.Controls.Add(Me.lblImpDivisa)
    Me.grpFactura.Controls.Add(Me.lblMonedaActual)
    Me.grpFactura.Controls.Add(Me.txtFacImportTotal)
    Me.grpFactura.Controls.Add(Me.dtpFacData)
    Me.grpFactura.Controls.Add(Me.txtFacNúmero)
    Me.grpFactura.Controls.Add(Me.txtFacSerie)
    Me.grpFactura.Controls.Add(Me.lblImport)
    Me.grpFactura.Controls.Add(Me.lblData)
    Me.grpFactura.Controls.Add(Me.lblNúmero)
    Me.grpFactura.Controls.Add(Me.lblSèrie)
    Me.grpFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grpFactura.ForeColor = System.Drawing.Color.Navy
    Me.grpFactura.Location = New System.Drawing.Point(3, 2)
    Me.grpFactura.Name = "grpFactura"
    Me.grpFactura.Size = New System.Drawing.Size(840, 175)
    Me.grpFactura.TabIndex = 0
    Me.grpFactura.TabStop = False
    Me.grpFactura.Text = "FACTURA"
    '
    'btnRefresh
    '
    Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
    Me.btnRefresh.Location = New System.Drawing.Point(809, 8)
    Me.btnRefresh.Name = "btnRefresh"
    Me.btnRefresh.Size = New System.Drawing.Size(30, 26)
    Me.btnRefresh.TabIndex = 37
    Me.btnRefresh.UseVisualStyleBackColor = True
    '
    'btnComptabilitzarFactura
    '
    Me.btnComptabilitzarFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnComptabilitzarFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.btnComptabilitzarFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnComptabilitzarFactura.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnComptabilitzarFactura.Location = New System.Drawing.Point(541, 117)
    Me.btnComptabilitzarFactura.Name = "btnComptabilitzarFactura"
    Me.btnComptabilitzarFactura.Size = New System.Drawing.Size(130, 27)
    Me.btnComptabilitzarFactura.TabIndex = 33
    Me.btnComptabilitzarFactura.TabStop = False
    Me.btnComptabilitzarFactura.Tag = "Comptabilitzar factura{ES}Contabilizar factura"
    Me.btnComptabilitzarFactura.Text = "Comptabilitzar factura"
    Me.btnComptabilitzarFactura.UseVisualStyleBackColor = False
    '
    'btnConsultarAssentament
    '
    Me.btnConsultarAssentament.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnConsultarAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnConsultarAssentament.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnConsultarAssentament.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnConsultarAssentament.Location = New System.Drawing.Point(677, 117)
    Me.btnConsultarAssentament.Name = "btnConsultarAssentament"
    Me.btnConsultarAssentament.Size = New System.Drawing.Size(130, 27)
    Me.btnConsultarAssentament.TabIndex = 34
    Me.btnConsultarAssentament.TabStop = False
    Me.btnConsultarAssentament.Tag = "Consultar assentament{ES}Consultar asiento"
    Me.btnConsultarAssentament.Text = "Consultar assentament"
    Me.btnConsultarAssentament.UseVisualStyleBackColor = False
    '
    'btnModificarFactura
    '
    Me.btnModificarFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnModificarFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnModificarFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnModificarFactura.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnModificarFactura.Location = New System.Drawing.Point(541, 89)
    Me.btnModificarFactura.Name = "btnModificarFactura"
    Me.btnModificarFactura.Size = New System.Drawing.Size(130, 27)
    Me.btnModificarFactura.TabIndex = 31
    Me.btnModificarFactura.TabStop = False
    Me.btnModificarFactura.Tag = ""
    Me.btnModificarFactura.Text = "Modificar factura"
    Me.btnModificarFactura.UseVisualStyleBackColor = False
    '
    'btnEliminarFactura
    '
    Me.btnEliminarFactura.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEliminarFactura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.btnEliminarFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnEliminarFactura.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnEliminarFactura.Location = New System.Drawing.Point(677, 89)
    Me.btnEliminarFactura.Name = "btnEliminarFactura"
    Me.btnEliminarFactura.Size = New System.Drawing.Size(130, 27)
    Me.btnEliminarFactura.TabIndex = 32
    Me.btnEliminarFactura.TabStop = False
    Me.btnEliminarFactura.Tag = ""
    Me.btnEliminarFactura.Text = "Eliminar factura"
    Me.btnEliminarFactura.UseVisualStyleBackColor = False
    '
    'lblFacId
    '
    Me.lblFacId.AutoSize = True
    Me.lblFacId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFacId.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblFacId.Location = New System.Drawing.Point(68, 19)
    Me.lblFacId.Name = "lblFacId"
    Me.lblFacId.Size = New System.Drawing.Size(13, 13)
    Me.lblFacId.TabIndex = 36
    Me.lblFacId.Text = "0"
    '
    'lblSaldoClient
    '
    Me.lblSaldoClient.AutoSize = True
    Me.lblSaldoClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSaldoClient.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblSaldoClient.Location = New System.Drawing.Point(519, 41)
    Me.lblSaldoClient.Name = "lblSaldoClient"
    Me.lblSaldoClient.Size = New System.Drawing.Size(28, 13)
    Me.lblSaldoClient.TabIndex = 35
    Me.lblSaldoClient.Text = "0.00"
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Navy
    Me.Label3.Location = New System.Drawing.Point(6, 19)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(56, 13)
    Me.Label3.TabIndex = 35
    Me.Label3.Tag = ""
    Me.Label3.Text = "Fact. Id"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Navy
    Me.Label1.Location = New System.Drawing.Point(435, 41)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(78, 13)
    Me.Label1.TabIndex = 33
    Me.Label1.Tag = "Saldo client{ES}Saldo cliente"
    Me.Label1.Text = "Saldo Client"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtFacGerent
    '
    Me.txtFacGerent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacGerent.Location = New System.Drawing.Point(64, 121)
    Me.txtFacGerent.MaxLength = 9
    Me.txtFacGerent.Name = "txtFacGerent"
    Me.txtFacGerent.Size = New System.Drawing.Size(63, 20)
    Me.txtFacGerent.TabIndex = 28
    '
    'Label8
    '
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.Navy
    Me.Label8.Location = New System.Drawing.Point(10, 124)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(52, 13)
    Me.Label8.TabIndex = 27
    Me.Label8.Tag = "Gerent{ES}Gerente"
    Me.Label8.Text = "Gerent"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblAgentNom
    '
    Me.lblAgentNom.AutoSize = True
    Me.lblAgentNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblAgentNom.ForeColor = System.Drawing.Color.Navy
    Me.lblAgentNom.Location = New System.Drawing.Point(152, 103)
    Me.lblAgentNom.Name = "lblAgentNom"
    Me.lblAgentNom.Size = New System.Drawing.Size(13, 13)
    Me.lblAgentNom.TabIndex = 26
    Me.lblAgentNom.Tag = ""
    Me.lblAgentNom.Text = "_"
    '
    'btnTriaAgent
    '
    Me.btnTriaAgent.AutoSize = True
    Me.btnTriaAgent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaAgent.Image = CType(resources.GetObject("btnTriaAgent.Image"), System.Drawing.Image)
    Me.btnTriaAgent.Location = New System.Drawing.Point(127, 98)
    Me.btnTriaAgent.Name = "btnTriaAgent"
    Me.btnTriaAgent.Size = New System.Drawing.Size(22, 22)
    Me.btnTriaAgent.TabIndex = 25
    Me.btnTriaAgent.TabStop = False
    Me.btnTriaAgent.UseVisualStyleBackColor = True
    '
    'txtFacAgent
    '
    Me.txtFacAgent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacAgent.Location = New System.Drawing.Point(64, 100)
    Me.txtFacAgent.MaxLength = 9
    Me.txtFacAgent.Name = "txtFacAgent"
    Me.txtFacAgent.Size = New System.Drawing.Size(63, 20)
    Me.txtFacAgent.TabIndex = 24
    '
    'Label6
    '
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.Navy
    Me.Label6.Location = New System.Drawing.Point(6, 103)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(52, 13)
    Me.Label6.TabIndex = 23
    Me.Label6.Tag = "Agent{ES}Agente"
    Me.Label6.Text = "Agent"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtFacGrup
    '
    Me.txtFacGrup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacGrup.Location = New System.Drawing.Point(64, 79)
    Me.txtFacGrup.MaxLength = 9
    Me.txtFacGrup.Name = "txtFacGrup"
    Me.txtFacGrup.Size = New System.Drawing.Size(63, 20)
    Me.txtFacGrup.TabIndex = 22
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Navy
    Me.Label4.Location = New System.Drawing.Point(10, 82)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(52, 13)
    Me.Label4.TabIndex = 21
    Me.Label4.Tag = "Grup{ES}Grupo"
    Me.Label4.Text = "Grup"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'txtFacObservacions
    '
    Me.txtFacObservacions.Location = New System.Drawing.Point(84, 147)
    Me.txtFacObservacions.MaxLength = 50
    Me.txtFacObservacions.Name = "txtFacObservacions"
    Me.txtFacObservacions.Size = New System.Drawing.Size(300, 20)
    Me.txtFacObservacions.TabIndex = 30
    '
    'lblFiltre4
    '
    Me.lblFiltre4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFiltre4.ForeColor = System.Drawing.Color.Navy
    Me.lblFiltre4.Location = New System.Drawing.Point(12, 150)
    Me.lblFiltre4.Name = "lblFiltre4"
    Me.lblFiltre4.Size = New System.Drawing.Size(72, 13)
    Me.lblFiltre4.TabIndex = 29
    Me.lblFiltre4.Tag = "82"
    Me.lblFiltre4.Text = "Observacions"
    Me.lblFiltre4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblDescompteNom
    '
    Me.lblDescompteNom.AutoSize = True
    Me.lblDescompteNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDescompteNom.ForeColor = System.Drawing.Color.Navy
    Me.lblDescompteNom.Location = New System.Drawing.Point(152, 61)
    Me.lblDescompteNom.Name = "lblDescompteNom"
    Me.lblDescompteNom.Size = New System.Drawing.Size(13, 13)
    Me.lblDescompteNom.TabIndex = 20
    Me.lblDescompteNom.Tag = ""
    Me.lblDescompteNom.Text = "_"
    '
    'btnTriaDescompte
    '
    Me.btnTriaDescompte.AutoSize = True
    Me.btnTriaDescompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaDescompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaDescompte.Image = CType(resources.GetObject("btnTriaDescompte.Image"), System.Drawing.Image)
    Me.btnTriaDescompte.Location = New System.Drawing.Point(127, 56)
    Me.btnTriaDescompte.Name = "btnTriaDescompte"
    Me.btnTriaDescompte.Size = New System.Drawing.Size(22, 22)
    Me.btnTriaDescompte.TabIndex = 19
    Me.btnTriaDescompte.TabStop = False
    Me.btnTriaDescompte.UseVisualStyleBackColor = True
    '
    'txtFacDescompte
    '
    Me.txtFacDescompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacDescompte.Location = New System.Drawing.Point(64, 58)
    Me.txtFacDescompte.MaxLength = 9
    Me.txtFacDescompte.Name = "txtFacDescompte"
    Me.txtFacDescompte.Size = New System.Drawing.Size(63, 20)
    Me.txtFacDescompte.TabIndex = 18
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Navy
    Me.Label2.Location = New System.Drawing.Point(10, 61)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(52, 13)
    Me.Label2.TabIndex = 17
    Me.Label2.Tag = "Cte.Dte.{ES}Cta.Dto."
    Me.Label2.Text = "Cte.Dte."
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblClientNom
    '
    Me.lblClientNom.AutoSize = True
    Me.lblClientNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblClientNom.ForeColor = System.Drawing.Color.Navy
    Me.lblClientNom.Location = New System.Drawing.Point(152, 40)
    Me.lblClientNom.Name = "lblClientNom"
    Me.lblClientNom.Size = New System.Drawing.Size(13, 13)
    Me.lblClientNom.TabIndex = 16
    Me.lblClientNom.Tag = ""
    Me.lblClientNom.Text = "_"
    '
    'btnTriaClient
    '
    Me.btnTriaClient.AutoSize = True
    Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaClient.Enabled = False
    Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
    Me.btnTriaClient.Location = New System.Drawing.Point(127, 36)
    Me.btnTriaClient.Name = "btnTriaClient"
    Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
    Me.btnTriaClient.TabIndex = 15
    Me.btnTriaClient.TabStop = False
    Me.btnTriaClient.UseVisualStyleBackColor = True
    '
    'txtFacClient
    '
    Me.txtFacClient.Enabled = False
    Me.txtFacClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacClient.Location = New System.Drawing.Point(64, 37)
    Me.txtFacClient.MaxLength = 9
    Me.txtFacClient.Name = "txtFacClient"
    Me.txtFacClient.Size = New System.Drawing.Size(63, 20)
    Me.txtFacClient.TabIndex = 14
    '
    'lblFiltre5
    '
    Me.lblFiltre5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFiltre5.ForeColor = System.Drawing.Color.Navy
    Me.lblFiltre5.Location = New System.Drawing.Point(10, 41)
    Me.lblFiltre5.Name = "lblFiltre5"
    Me.lblFiltre5.Size = New System.Drawing.Size(52, 13)
    Me.lblFiltre5.TabIndex = 13
    Me.lblFiltre5.Tag = "42"
    Me.lblFiltre5.Text = "Client"
    Me.lblFiltre5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnTriaDivisa
    '
    Me.btnTriaDivisa.AutoSize = True
    Me.btnTriaDivisa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnTriaDivisa.Enabled = False
    Me.btnTriaDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnTriaDivisa.Image = CType(resources.GetObject("btnTriaDivisa.Image"), System.Drawing.Image)
    Me.btnTriaDivisa.Location = New System.Drawing.Point(770, 37)
    Me.btnTriaDivisa.Name = "btnTriaDivisa"
    Me.btnTriaDivisa.Size = New System.Drawing.Size(22, 22)
    Me.btnTriaDivisa.TabIndex = 12
    Me.btnTriaDivisa.TabStop = False
    Me.btnTriaDivisa.UseVisualStyleBackColor = True
    '
    'txtFacDivisa
    '
    Me.txtFacDivisa.Enabled = False
    Me.txtFacDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacDivisa.Location = New System.Drawing.Point(733, 38)
    Me.txtFacDivisa.Name = "txtFacDivisa"
    Me.txtFacDivisa.Size = New System.Drawing.Size(35, 20)
    Me.txtFacDivisa.TabIndex = 11
    '
    'txtFacImportTotalDivisa
    '
    Me.txtFacImportTotalDivisa.Enabled = False
    Me.txtFacImportTotalDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacImportTotalDivisa.Location = New System.Drawing.Point(639, 38)
    Me.txtFacImportTotalDivisa.Name = "txtFacImportTotalDivisa"
    Me.txtFacImportTotalDivisa.Size = New System.Drawing.Size(92, 20)
    Me.txtFacImportTotalDivisa.TabIndex = 10
    Me.txtFacImportTotalDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblImpDivisa
    '
    Me.lblImpDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImpDivisa.ForeColor = System.Drawing.Color.Navy
    Me.lblImpDivisa.Location = New System.Drawing.Point(568, 38)
    Me.lblImpDivisa.Name = "lblImpDivisa"
    Me.lblImpDivisa.Size = New System.Drawing.Size(68, 18)
    Me.lblImpDivisa.TabIndex = 9
    Me.lblImpDivisa.Tag = ""
    Me.lblImpDivisa.Text = "Imp. Divisa"
    Me.lblImpDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblMonedaActual
    '
    Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
    Me.lblMonedaActual.Location = New System.Drawing.Point(734, 16)
    Me.lblMonedaActual.Name = "lblMonedaActual"
    Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
    Me.lblMonedaActual.TabIndex = 8
    Me.lblMonedaActual.Tag = ""
    Me.lblMonedaActual.Text = "€"
    Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtFacImportTotal
    '
    Me.txtFacImportTotal.Enabled = False
    Me.txtFacImportTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacImportTotal.Location = New System.Drawing.Point(639, 16)
    Me.txtFacImportTotal.Name = "txtFacImportTotal"
    Me.txtFacImportTotal.Size = New System.Drawing.Size(92, 20)
    Me.txtFacImportTotal.TabIndex = 7
    Me.txtFacImportTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'dtpFacData
    '
    Me.dtpFacData.Enabled = False
    Me.dtpFacData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtpFacData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
    Me.dtpFacData.Location = New System.Drawing.Point(466, 16)
    Me.dtpFacData.Name = "dtpFacData"
    Me.dtpFacData.Size = New System.Drawing.Size(101, 20)
    Me.dtpFacData.TabIndex = 5
    '
    'txtFacNúmero
    '
    Me.txtFacNúmero.Enabled = False
    Me.txtFacNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacNúmero.Location = New System.Drawing.Point(308, 16)
    Me.txtFacNúmero.Name = "txtFacNúmero"
    Me.txtFacNúmero.Size = New System.Drawing.Size(92, 20)
    Me.txtFacNúmero.TabIndex = 3
    Me.txtFacNúmero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtFacSerie
    '
    Me.txtFacSerie.Enabled = False
    Me.txtFacSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtFacSerie.Location = New System.Drawing.Point(150, 16)
    Me.txtFacSerie.Name = "txtFacSerie"
    Me.txtFacSerie.Size = New System.Drawing.Size(92, 20)
    Me.txtFacSerie.TabIndex = 1
    '
    'lblImport
    '
    Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblImport.ForeColor = System.Drawing.Color.Navy
    Me.lblImport.Location = New System.Drawing.Point(568, 16)
    Me.lblImport.Name = "lblImport"
    Me.lblImport.Size = New System.Drawing.Size(68, 18)
    Me.lblImport.TabIndex = 6
    Me.lblImport.Tag = "Import{ES}Importe"
    Me.lblImport.Text = "Import"
    Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblData
    '
    Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblData.ForeColor = System.Drawing.Color.Navy
    Me.lblData.Location = New System.Drawing.Point(403, 16)
    Me.lblData.Name = "lblData"
    Me.lblData.Size = New System.Drawing.Size(60, 18)
    Me.lblData.TabIndex = 4
    Me.lblData.Tag = "Data{ES}Fecha"
    Me.lblData.Text = "Data"
    Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblNúmero
    '
    Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
    Me.lblNúmero.Location = New System.Drawing.Point(245, 16)
    Me.lblNúmero.Name = "lblNúmero"
    Me.lblNúmero.Size = New System.Drawing.Size(60, 18)
    Me.lblNúmero.TabIndex = 2
    Me.lblNúmero.Tag = ""
    Me.lblNúmero.Text = "Número"
    Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'grpEfectes
    '
    Me.grpEfectes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpEfectes.Controls.Add(Me.lblDivisa)
    Me.grpEfectes.Controls.Add(Me.lblTotalDivisa)
    Me.grpEfectes.Controls.Add(Me.lblPendent)
    Me.grpEfectes.Controls.Add(Me.Label10)
    Me.grpEfectes.Controls.Add(Me.lblTotal)
    Me.grpEfectes.Controls.Add(Me.Label7)
    Me.grpEfectes.Controls.Add(Me.btnNouEfecte)
    Me.grpEfectes.Controls.Add(Me.btnModificarEfecte)
    Me.grpEfectes.Controls.Add(Me.btnEliminarEfecte)
    Me.grpEfectes.Controls.Add(Me.dgv1)
    Me.grpEfectes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grpEfectes.ForeColor = System.Drawing.Color.Navy
    Me.grpEfectes.Location = New System.Drawing.Point(3, 183)
    Me.grpEfectes.Name = "grpEfectes"
    Me.grpEfectes.Size = New System.Drawing.Size(871, 291)
    Me.grpEfectes.TabIndex = 1
    Me.grpEfectes.TabStop = False
    Me.grpEfectes.Tag = "EFECTES de la factura{ES}EFECTOS de la factura"
    Me.grpEfectes.Text = "EFECTES de la factura"
    '
    'lblDivisa
    '
    Me.lblDivisa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDivisa.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblDivisa.Location = New System.Drawing.Point(293, 242)
    Me.lblDivisa.Name = "lblDivisa"
    Me.lblDivisa.Size = New System.Drawing.Size(45, 13)
    Me.lblDivisa.TabIndex = 9
    Me.lblDivisa.Text = "DIV"
    Me.lblDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblTotalDivisa
    '
    Me.lblTotalDivisa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblTotalDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalDivisa.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblTotalDivisa.Location = New System.Drawing.Point(218, 242)
    Me.lblTotalDivisa.Name = "lblTotalDivisa"
    Me.lblTotalDivisa.Size = New System.Drawing.Size(77, 13)
    Me.lblTotalDivisa.TabIndex = 8
    Me.lblTotalDivisa.Text = "0.00"
    Me.lblTotalDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblPendent
    '
    Me.lblPendent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblPendent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPendent.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblPendent.Location = New System.Drawing.Point(138, 259)
    Me.lblPendent.Name = "lblPendent"
    Me.lblPendent.Size = New System.Drawing.Size(77, 13)
    Me.lblPendent.TabIndex = 4
    Me.lblPendent.Text = "0.00"
    Me.lblPendent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label10
    '
    Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.Navy
    Me.Label10.Location = New System.Drawing.Point(62, 259)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(78, 13)
    Me.Label10.TabIndex = 3
    Me.Label10.Tag = "Pendent{ES}Pendiente"
    Me.Label10.Text = "Pendent"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lblTotal
    '
    Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotal.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lblTotal.Location = New System.Drawing.Point(138, 242)
    Me.lblTotal.Name = "lblTotal"
    Me.lblTotal.Size = New System.Drawing.Size(77, 13)
    Me.lblTotal.TabIndex = 2
    Me.lblTotal.Text = "0.00"
    Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label7
    '
    Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.Navy
    Me.Label7.Location = New System.Drawing.Point(62, 242)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(78, 13)
    Me.Label7.TabIndex = 1
    Me.Label7.Tag = ""
    Me.Label7.Text = "Total"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnNouEfecte
    '
    Me.btnNouEfecte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnNouEfecte.BackColor = System.Drawing.Color.White
    Me.btnNouEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnNouEfecte.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnNouEfecte.Location = New System.Drawing.Point(446, 253)
    Me.btnNouEfecte.Name = "btnNouEfecte"
    Me.btnNouEfecte.Size = New System.Drawing.Size(92, 26)
    Me.btnNouEfecte.TabIndex = 5
    Me.btnNouEfecte.TabStop = False
    Me.btnNouEfecte.Tag = "Afegir efecte{ES}Añadir efecto"
    Me.btnNouEfecte.Text = "Afegir efecte"
    Me.btnNouEfecte.UseVisualStyleBackColor = False
    '
    'btnModificarEfecte
    '
    Me.btnModificarEfecte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnModificarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnModificarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnModificarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnModificarEfecte.Location = New System.Drawing.Point(541, 253)
    Me.btnModificarEfecte.Name = "btnModificarEfecte"
    Me.btnModificarEfecte.Size = New System.Drawing.Size(92, 26)
    Me.btnModificarEfecte.TabIndex = 6
    Me.btnModificarEfecte.TabStop = False
    Me.btnModificarEfecte.Tag = "Modificar efecte{ES}Modificar efecto"
    Me.btnModificarEfecte.Text = "Modificar efecte"
    Me.btnModificarEfecte.UseVisualStyleBackColor = False
    '
    'btnEliminarEfecte
    '
    Me.btnEliminarEfecte.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnEliminarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.btnEliminarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnEliminarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
    Me.btnEliminarEfecte.Location = New System.Drawing.Point(636, 253)
    Me.btnEliminarEfecte.Name = "btnEliminarEfecte"
    Me.btnEliminarEfecte.Size = New System.Drawing.Size(92, 26)
    Me.btnEliminarEfecte.TabIndex = 7
    Me.btnEliminarEfecte.TabStop = False
    Me.btnEliminarEfecte.Tag = "Eliminar efecte{ES}Eliminar efecto"
    Me.btnEliminarEfecte.Text = "Eliminar efecte"
    Me.btnEliminarEfecte.UseVisualStyleBackColor = False
    '
    'dgv1
    '
    Me.dgv1.AllowUserToAddRows = False
    Me.dgv1.AllowUserToDeleteRows = False
    Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Navy
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgv1.Location = New System.Drawing.Point(6, 19)
    Me.dgv1.Name = "dgv1"
    Me.dgv1.ReadOnly = True
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Navy
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
    Me.dgv1.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dgv1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.SystemColors.WindowText
    Me.dgv1.Size = New System.Drawing.Size(859, 218)
    Me.dgv1.TabIndex = 0
    '
    'btnDesar_i_Sortir
    '
    Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
    Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(774, 517)
    Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
    Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
    Me.btnDesar_i_Sortir.TabIndex = 2
    Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
    Me.btnDesar_i_Sortir.Text = "Desar i sortir"
    Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
    '
    'Label5
    '
    Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.Navy
    Me.Label5.Location = New System.Drawing.Point(6, 477)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(78, 35)
    Me.Label5.TabIndex = 28
    Me.Label5.Tag = "Historial de situació{ES}Historial de situación"
    Me.Label5.Text = "Historial de situació"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'listCobraments
    '
    Me.listCobraments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.listCobraments.BackColor = System.Drawing.SystemColors.Menu
    Me.listCobraments.FormattingEnabled = True
    Me.listCobraments.Location = New System.Drawing.Point(90, 474)
    Me.listCobraments.Name = "listCobraments"
    Me.listCobraments.Size = New System.Drawing.Size(606, 82)
    Me.listCobraments.TabIndex = 29
    '
    'frmCCFacturaFitxa
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(884, 561)
    Me.Controls.Add(Me.listCobraments)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.btnDesar_i_Sortir)
    Me.Controls.Add(Me.grpEfectes)
    Me.Controls.Add(Me.grpFactura)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(763, 529)
    Me.Name = "frmCCFacturaFitxa"
    Me.Tag = "Factura i efectes de la factura{ES}Factura y efectos de la factura"
    Me.Text = "Factura i efectes de la factura"
    Me.grpFactura.ResumeLayout(False)
    Me.grpFactura.PerformLayout()
    Me.grpEfectes.ResumeLayout(False)
    CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lblSèrie As System.Windows.Forms.Label
  Friend WithEvents grpFactura As System.Windows.Forms.GroupBox
  Friend WithEvents txtFacNúmero As System.Windows.Forms.TextBox
  Friend WithEvents txtFacSerie As System.Windows.Forms.TextBox
  Friend WithEvents lblImport As System.Windows.Forms.Label
  Friend WithEvents lblData As System.Windows.Forms.Label
  Friend WithEvents lblNúmero As System.Windows.Forms.Label
  Friend WithEvents txtFacImportTotalDivisa As System.Windows.Forms.TextBox
  Friend WithEvents lblImpDivisa As System.Windows.Forms.Label
  Friend WithEvents lblMonedaActual As System.Windows.Forms.Label
  Friend WithEvents txtFacImportTotal As System.Windows.Forms.TextBox
  Friend WithEvents dtpFacData As System.Windows.Forms.DateTimePicker
  Friend WithEvents txtFacDivisa As System.Windows.Forms.TextBox
  Friend WithEvents btnTriaDivisa As System.Windows.Forms.Button
  Friend WithEvents lblClientNom As System.Windows.Forms.Label
  Friend WithEvents btnTriaClient As System.Windows.Forms.Button
  Friend WithEvents txtFacClient As System.Windows.Forms.TextBox
  Friend WithEvents lblFiltre5 As System.Windows.Forms.Label
  Friend WithEvents lblDescompteNom As System.Windows.Forms.Label
  Friend WithEvents btnTriaDescompte As System.Windows.Forms.Button
  Friend WithEvents txtFacDescompte As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtFacGerent As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents lblAgentNom As System.Windows.Forms.Label
  Friend WithEvents btnTriaAgent As System.Windows.Forms.Button
  Friend WithEvents txtFacAgent As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtFacGrup As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtFacObservacions As System.Windows.Forms.TextBox
  Friend WithEvents lblFiltre4 As System.Windows.Forms.Label
  Friend WithEvents lblFacId As System.Windows.Forms.Label
  Friend WithEvents lblSaldoClient As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents grpEfectes As System.Windows.Forms.GroupBox
  Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
  Friend WithEvents btnComptabilitzarFactura As System.Windows.Forms.Button
  Friend WithEvents btnConsultarAssentament As System.Windows.Forms.Button
  Friend WithEvents btnModificarFactura As System.Windows.Forms.Button
  Friend WithEvents btnEliminarFactura As System.Windows.Forms.Button
  Friend WithEvents lblPendent As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents lblTotal As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents btnNouEfecte As System.Windows.Forms.Button
  Friend WithEvents btnModificarEfecte As System.Windows.Forms.Button
  Friend WithEvents btnEliminarEfecte As System.Windows.Forms.Button
  Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
  Friend WithEvents btnRefresh As System.Windows.Forms.Button
  Friend WithEvents lblDivisa As System.Windows.Forms.Label
  Friend WithEvents lblTotalDivisa As System.Windows.Forms.Label
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents listCobraments As System.Windows.Forms.ListBox
End Class
