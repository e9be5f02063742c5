<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferenciaBancaria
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransferenciaBancaria))
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnDescomptabilitzar = New System.Windows.Forms.Button()
        Me.btnComptabilitzar = New System.Windows.Forms.Button()
        Me.lblPendentDeComptabilitzar = New System.Windows.Forms.Label()
        Me.btnExportarSepa = New System.Windows.Forms.Button()
        Me.optSepa34_14XML = New System.Windows.Forms.RadioButton()
        Me.optSepa34_14TXT = New System.Windows.Forms.RadioButton()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.grpSEPA = New System.Windows.Forms.GroupBox()
        Me.panBase = New System.Windows.Forms.Panel()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblQuants = New System.Windows.Forms.Label()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.btnEliminarTransferencia = New System.Windows.Forms.Button()
        Me.btnModificarEfecte = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.btnNouEfecte = New System.Windows.Forms.Button()
        Me.btnEliminarEfecte = New System.Windows.Forms.Button()
        Me.dgvDet = New System.Windows.Forms.DataGridView()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.grpBanc = New System.Windows.Forms.GroupBox()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.lblBancCompte = New System.Windows.Forms.Label()
        Me.lblxIBAN444210 = New System.Windows.Forms.Label()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.txtTrBnCapBanCodi = New System.Windows.Forms.TextBox()
        Me.lblMonedaActual = New System.Windows.Forms.Label()
        Me.txtTrBnCapImport = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.dtpTrBnCapDataCreació = New System.Windows.Forms.DateTimePicker()
        Me.txtTrBnCapId = New System.Windows.Forms.TextBox()
        Me.lblDataC = New System.Windows.Forms.Label()
        Me.txtTrBnCapObservacions = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.dtpTrBnCapDataExecució = New System.Windows.Forms.DateTimePicker()
        Me.lblDataE = New System.Windows.Forms.Label()
        Me.panComptabilitzar = New System.Windows.Forms.Panel()
        Me.panDescomptabilitzar = New System.Windows.Forms.Panel()
        Me.txtTrBnCapAscIdCap = New System.Windows.Forms.TextBox()
        Me.lblAscIdCap = New System.Windows.Forms.Label()
        Me.BS_Detall = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtAsdRefDocument = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpSEPA.SuspendLayout()
        Me.panBase.SuspendLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBanc.SuspendLayout()
        Me.panComptabilitzar.SuspendLayout()
        Me.panDescomptabilitzar.SuspendLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDescomptabilitzar
        '
        Me.btnDescomptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDescomptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescomptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnDescomptabilitzar.Location = New System.Drawing.Point(47, 41)
        Me.btnDescomptabilitzar.Name = "btnDescomptabilitzar"
        Me.btnDescomptabilitzar.Size = New System.Drawing.Size(93, 40)
        Me.btnDescomptabilitzar.TabIndex = 2
        Me.btnDescomptabilitzar.TabStop = False
        Me.btnDescomptabilitzar.Tag = "Desomptabilitzar la transferència{ES}Descontabilizar la transferencia"
        Me.btnDescomptabilitzar.Text = "Desomptabilitzar la transferència"
        Me.btnDescomptabilitzar.UseVisualStyleBackColor = False
        '
        'btnComptabilitzar
        '
        Me.btnComptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnComptabilitzar.Location = New System.Drawing.Point(49, 31)
        Me.btnComptabilitzar.Name = "btnComptabilitzar"
        Me.btnComptabilitzar.Size = New System.Drawing.Size(89, 40)
        Me.btnComptabilitzar.TabIndex = 1
        Me.btnComptabilitzar.TabStop = False
        Me.btnComptabilitzar.Tag = "Comptabilitzar la transferència{ES}Contabilizar la transferencia"
        Me.btnComptabilitzar.Text = "Comptabilitzar la transferència"
        Me.btnComptabilitzar.UseVisualStyleBackColor = False
        '
        'lblPendentDeComptabilitzar
        '
        Me.lblPendentDeComptabilitzar.BackColor = System.Drawing.Color.Yellow
        Me.lblPendentDeComptabilitzar.Enabled = False
        Me.lblPendentDeComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendentDeComptabilitzar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPendentDeComptabilitzar.Location = New System.Drawing.Point(20, 6)
        Me.lblPendentDeComptabilitzar.Name = "lblPendentDeComptabilitzar"
        Me.lblPendentDeComptabilitzar.Size = New System.Drawing.Size(154, 22)
        Me.lblPendentDeComptabilitzar.TabIndex = 0
        Me.lblPendentDeComptabilitzar.Tag = "Pendent de comptabilitzar{ES}Pendiente de contabilizar"
        Me.lblPendentDeComptabilitzar.Text = "Pendent de comptabilitzar"
        Me.lblPendentDeComptabilitzar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnExportarSepa
        '
        Me.btnExportarSepa.BackColor = System.Drawing.Color.Aqua
        Me.btnExportarSepa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExportarSepa.Location = New System.Drawing.Point(14, 63)
        Me.btnExportarSepa.Name = "btnExportarSepa"
        Me.btnExportarSepa.Size = New System.Drawing.Size(127, 21)
        Me.btnExportarSepa.TabIndex = 2
        Me.btnExportarSepa.TabStop = False
        Me.btnExportarSepa.Tag = "Generar fitxer{ES}Generar fichero"
        Me.btnExportarSepa.Text = "Generar fitxer"
        Me.btnExportarSepa.UseVisualStyleBackColor = False
        '
        'optSepa34_14XML
        '
        Me.optSepa34_14XML.AutoSize = True
        Me.optSepa34_14XML.Checked = True
        Me.optSepa34_14XML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSepa34_14XML.Location = New System.Drawing.Point(18, 40)
        Me.optSepa34_14XML.Name = "optSepa34_14XML"
        Me.optSepa34_14XML.Size = New System.Drawing.Size(114, 17)
        Me.optSepa34_14XML.TabIndex = 1
        Me.optSepa34_14XML.TabStop = True
        Me.optSepa34_14XML.Text = "Sepa 34-14   XML "
        Me.optSepa34_14XML.UseVisualStyleBackColor = True
        '
        'optSepa34_14TXT
        '
        Me.optSepa34_14TXT.AutoSize = True
        Me.optSepa34_14TXT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSepa34_14TXT.Location = New System.Drawing.Point(18, 17)
        Me.optSepa34_14TXT.Name = "optSepa34_14TXT"
        Me.optSepa34_14TXT.Size = New System.Drawing.Size(110, 17)
        Me.optSepa34_14TXT.TabIndex = 0
        Me.optSepa34_14TXT.Text = "Sepa 34-14   TXT"
        Me.optSepa34_14TXT.UseVisualStyleBackColor = True
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PaleGreen
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(256, 198)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(406, 28)
        Me.lblProcésEnCurs.TabIndex = 16
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProcésEnCurs.Visible = False
        '
        'grpSEPA
        '
        Me.grpSEPA.Controls.Add(Me.btnExportarSepa)
        Me.grpSEPA.Controls.Add(Me.optSepa34_14XML)
        Me.grpSEPA.Controls.Add(Me.optSepa34_14TXT)
        Me.grpSEPA.ForeColor = System.Drawing.Color.Navy
        Me.grpSEPA.Location = New System.Drawing.Point(507, 4)
        Me.grpSEPA.Name = "grpSEPA"
        Me.grpSEPA.Size = New System.Drawing.Size(166, 95)
        Me.grpSEPA.TabIndex = 9
        Me.grpSEPA.TabStop = False
        Me.grpSEPA.Text = "Norma"
        '
        'panBase
        '
        Me.panBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panBase.Controls.Add(Me.lblTotal)
        Me.panBase.Controls.Add(Me.lblQuants)
        Me.panBase.Controls.Add(Me.btnLlistar)
        Me.panBase.Controls.Add(Me.btnEliminarTransferencia)
        Me.panBase.Controls.Add(Me.btnModificarEfecte)
        Me.panBase.Controls.Add(Me.Label9)
        Me.panBase.Controls.Add(Me.btnDesar_i_Sortir)
        Me.panBase.Controls.Add(Me.btnNouEfecte)
        Me.panBase.Controls.Add(Me.btnEliminarEfecte)
        Me.panBase.Location = New System.Drawing.Point(2, 477)
        Me.panBase.Name = "panBase"
        Me.panBase.Size = New System.Drawing.Size(880, 82)
        Me.panBase.TabIndex = 17
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(316, 12)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(72, 13)
        Me.lblTotal.TabIndex = 5
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQuants
        '
        Me.lblQuants.AutoSize = True
        Me.lblQuants.Location = New System.Drawing.Point(282, 12)
        Me.lblQuants.Name = "lblQuants"
        Me.lblQuants.Size = New System.Drawing.Size(13, 13)
        Me.lblQuants.TabIndex = 4
        Me.lblQuants.Text = "0"
        Me.lblQuants.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(519, 3)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(74, 35)
        Me.btnLlistar.TabIndex = 7
        Me.btnLlistar.Tag = "91.001"
        Me.btnLlistar.Text = "&Imprimir"
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'btnEliminarTransferencia
        '
        Me.btnEliminarTransferencia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarTransferencia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarTransferencia.Location = New System.Drawing.Point(401, 3)
        Me.btnEliminarTransferencia.Name = "btnEliminarTransferencia"
        Me.btnEliminarTransferencia.Size = New System.Drawing.Size(112, 47)
        Me.btnEliminarTransferencia.TabIndex = 6
        Me.btnEliminarTransferencia.TabStop = False
        Me.btnEliminarTransferencia.Tag = "Eliminar TOTA la transferència{ES}Eliminar TODA la transferencia"
        Me.btnEliminarTransferencia.Text = "Eliminar TOTA la transferència"
        Me.btnEliminarTransferencia.UseVisualStyleBackColor = False
        '
        'btnModificarEfecte
        '
        Me.btnModificarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnModificarEfecte.Location = New System.Drawing.Point(158, 3)
        Me.btnModificarEfecte.Name = "btnModificarEfecte"
        Me.btnModificarEfecte.Size = New System.Drawing.Size(74, 35)
        Me.btnModificarEfecte.TabIndex = 2
        Me.btnModificarEfecte.TabStop = False
        Me.btnModificarEfecte.Tag = "Modificar efecte{ES}Modificar efecto"
        Me.btnModificarEfecte.Text = "Modificar efecte"
        Me.btnModificarEfecte.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(238, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 18)
        Me.Label9.TabIndex = 3
        Me.Label9.Tag = ""
        Me.Label9.Text = "Total"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(773, 34)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 8
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'btnNouEfecte
        '
        Me.btnNouEfecte.BackColor = System.Drawing.Color.White
        Me.btnNouEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNouEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNouEfecte.Location = New System.Drawing.Point(6, 3)
        Me.btnNouEfecte.Name = "btnNouEfecte"
        Me.btnNouEfecte.Size = New System.Drawing.Size(74, 35)
        Me.btnNouEfecte.TabIndex = 0
        Me.btnNouEfecte.TabStop = False
        Me.btnNouEfecte.Tag = "Afegir efecte{ES}Añadir efecto"
        Me.btnNouEfecte.Text = "Afegir efecte"
        Me.btnNouEfecte.UseVisualStyleBackColor = False
        '
        'btnEliminarEfecte
        '
        Me.btnEliminarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarEfecte.Location = New System.Drawing.Point(82, 3)
        Me.btnEliminarEfecte.Name = "btnEliminarEfecte"
        Me.btnEliminarEfecte.Size = New System.Drawing.Size(74, 35)
        Me.btnEliminarEfecte.TabIndex = 1
        Me.btnEliminarEfecte.TabStop = False
        Me.btnEliminarEfecte.Tag = "Eliminar efecte{ES}Eliminar efecto"
        Me.btnEliminarEfecte.Text = "Eliminar efecte"
        Me.btnEliminarEfecte.UseVisualStyleBackColor = False
        '
        'dgvDet
        '
        Me.dgvDet.AllowUserToAddRows = False
        Me.dgvDet.AllowUserToDeleteRows = False
        Me.dgvDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDet.Location = New System.Drawing.Point(5, 143)
        Me.dgvDet.Name = "dgvDet"
        Me.dgvDet.RowHeadersWidth = 25
        Me.dgvDet.RowTemplate.Height = 18
        Me.dgvDet.Size = New System.Drawing.Size(875, 328)
        Me.dgvDet.TabIndex = 15
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(15, 4)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(33, 18)
        Me.lblNúmero.TabIndex = 0
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Núm."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBanc
        '
        Me.grpBanc.Controls.Add(Me.lblComDescripció)
        Me.grpBanc.Controls.Add(Me.lblBancCompte)
        Me.grpBanc.Controls.Add(Me.lblxIBAN444210)
        Me.grpBanc.Controls.Add(Me.lblBanNom)
        Me.grpBanc.Controls.Add(Me.btnTriaBanc)
        Me.grpBanc.Controls.Add(Me.txtTrBnCapBanCodi)
        Me.grpBanc.ForeColor = System.Drawing.Color.Navy
        Me.grpBanc.Location = New System.Drawing.Point(10, 54)
        Me.grpBanc.Name = "grpBanc"
        Me.grpBanc.Size = New System.Drawing.Size(312, 83)
        Me.grpBanc.TabIndex = 12
        Me.grpBanc.TabStop = False
        Me.grpBanc.Tag = "81"
        Me.grpBanc.Text = "Banc"
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComDescripció.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComDescripció.Location = New System.Drawing.Point(94, 58)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(13, 13)
        Me.lblComDescripció.TabIndex = 7
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "_"
        '
        'lblBancCompte
        '
        Me.lblBancCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBancCompte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBancCompte.Location = New System.Drawing.Point(8, 58)
        Me.lblBancCompte.Name = "lblBancCompte"
        Me.lblBancCompte.Size = New System.Drawing.Size(80, 13)
        Me.lblBancCompte.TabIndex = 6
        Me.lblBancCompte.Tag = ""
        Me.lblBancCompte.Text = "_"
        Me.lblBancCompte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblxIBAN444210
        '
        Me.lblxIBAN444210.AutoSize = True
        Me.lblxIBAN444210.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxIBAN444210.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblxIBAN444210.Location = New System.Drawing.Point(94, 39)
        Me.lblxIBAN444210.Name = "lblxIBAN444210"
        Me.lblxIBAN444210.Size = New System.Drawing.Size(13, 13)
        Me.lblxIBAN444210.TabIndex = 5
        Me.lblxIBAN444210.Tag = ""
        Me.lblxIBAN444210.Text = "_"
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanNom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBanNom.Location = New System.Drawing.Point(94, 18)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(13, 13)
        Me.lblBanNom.TabIndex = 2
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "_"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(69, 14)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 1
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'txtTrBnCapBanCodi
        '
        Me.txtTrBnCapBanCodi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrBnCapBanCodi.Location = New System.Drawing.Point(6, 15)
        Me.txtTrBnCapBanCodi.MaxLength = 9
        Me.txtTrBnCapBanCodi.Name = "txtTrBnCapBanCodi"
        Me.txtTrBnCapBanCodi.Size = New System.Drawing.Size(63, 20)
        Me.txtTrBnCapBanCodi.TabIndex = 0
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(480, 48)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 8
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTrBnCapImport
        '
        Me.txtTrBnCapImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrBnCapImport.Location = New System.Drawing.Point(385, 48)
        Me.txtTrBnCapImport.Name = "txtTrBnCapImport"
        Me.txtTrBnCapImport.ReadOnly = True
        Me.txtTrBnCapImport.Size = New System.Drawing.Size(92, 20)
        Me.txtTrBnCapImport.TabIndex = 7
        Me.txtTrBnCapImport.TabStop = False
        Me.txtTrBnCapImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(334, 48)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 6
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpTrBnCapDataCreació
        '
        Me.dtpTrBnCapDataCreació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTrBnCapDataCreació.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTrBnCapDataCreació.Location = New System.Drawing.Point(223, 4)
        Me.dtpTrBnCapDataCreació.Name = "dtpTrBnCapDataCreació"
        Me.dtpTrBnCapDataCreació.Size = New System.Drawing.Size(101, 20)
        Me.dtpTrBnCapDataCreació.TabIndex = 3
        '
        'txtTrBnCapId
        '
        Me.txtTrBnCapId.Enabled = False
        Me.txtTrBnCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrBnCapId.Location = New System.Drawing.Point(49, 4)
        Me.txtTrBnCapId.Name = "txtTrBnCapId"
        Me.txtTrBnCapId.ReadOnly = True
        Me.txtTrBnCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtTrBnCapId.TabIndex = 1
        Me.txtTrBnCapId.TabStop = False
        Me.txtTrBnCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDataC
        '
        Me.lblDataC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataC.ForeColor = System.Drawing.Color.Navy
        Me.lblDataC.Location = New System.Drawing.Point(119, 4)
        Me.lblDataC.Name = "lblDataC"
        Me.lblDataC.Size = New System.Drawing.Size(99, 18)
        Me.lblDataC.TabIndex = 2
        Me.lblDataC.Tag = "8.005"
        Me.lblDataC.Text = "Data creació"
        Me.lblDataC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTrBnCapObservacions
        '
        Me.txtTrBnCapObservacions.Location = New System.Drawing.Point(337, 109)
        Me.txtTrBnCapObservacions.MaxLength = 100
        Me.txtTrBnCapObservacions.Name = "txtTrBnCapObservacions"
        Me.txtTrBnCapObservacions.Size = New System.Drawing.Size(300, 20)
        Me.txtTrBnCapObservacions.TabIndex = 14
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(336, 93)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(154, 13)
        Me.lblDescripcio.TabIndex = 13
        Me.lblDescripcio.Tag = "82"
        Me.lblDescripcio.Text = "Observacions"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtpTrBnCapDataExecució
        '
        Me.dtpTrBnCapDataExecució.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTrBnCapDataExecució.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTrBnCapDataExecució.Location = New System.Drawing.Point(223, 28)
        Me.dtpTrBnCapDataExecució.Name = "dtpTrBnCapDataExecució"
        Me.dtpTrBnCapDataExecució.Size = New System.Drawing.Size(101, 20)
        Me.dtpTrBnCapDataExecució.TabIndex = 5
        '
        'lblDataE
        '
        Me.lblDataE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataE.ForeColor = System.Drawing.Color.Navy
        Me.lblDataE.Location = New System.Drawing.Point(119, 28)
        Me.lblDataE.Name = "lblDataE"
        Me.lblDataE.Size = New System.Drawing.Size(99, 18)
        Me.lblDataE.TabIndex = 4
        Me.lblDataE.Tag = "8.006"
        Me.lblDataE.Text = "Data execució"
        Me.lblDataE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panComptabilitzar
        '
        Me.panComptabilitzar.Controls.Add(Me.btnComptabilitzar)
        Me.panComptabilitzar.Controls.Add(Me.lblPendentDeComptabilitzar)
        Me.panComptabilitzar.Location = New System.Drawing.Point(679, 6)
        Me.panComptabilitzar.Name = "panComptabilitzar"
        Me.panComptabilitzar.Size = New System.Drawing.Size(193, 79)
        Me.panComptabilitzar.TabIndex = 10
        '
        'panDescomptabilitzar
        '
        Me.panDescomptabilitzar.Controls.Add(Me.txtTrBnCapAscIdCap)
        Me.panDescomptabilitzar.Controls.Add(Me.lblAscIdCap)
        Me.panDescomptabilitzar.Controls.Add(Me.btnDescomptabilitzar)
        Me.panDescomptabilitzar.Location = New System.Drawing.Point(681, 90)
        Me.panDescomptabilitzar.Name = "panDescomptabilitzar"
        Me.panDescomptabilitzar.Size = New System.Drawing.Size(190, 84)
        Me.panDescomptabilitzar.TabIndex = 11
        '
        'txtTrBnCapAscIdCap
        '
        Me.txtTrBnCapAscIdCap.Location = New System.Drawing.Point(47, 19)
        Me.txtTrBnCapAscIdCap.Name = "txtTrBnCapAscIdCap"
        Me.txtTrBnCapAscIdCap.ReadOnly = True
        Me.txtTrBnCapAscIdCap.Size = New System.Drawing.Size(92, 20)
        Me.txtTrBnCapAscIdCap.TabIndex = 1
        Me.txtTrBnCapAscIdCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAscIdCap
        '
        Me.lblAscIdCap.Location = New System.Drawing.Point(3, 3)
        Me.lblAscIdCap.Name = "lblAscIdCap"
        Me.lblAscIdCap.Size = New System.Drawing.Size(184, 13)
        Me.lblAscIdCap.TabIndex = 0
        Me.lblAscIdCap.Tag = "Id. Asentament comptabilitzat{ES}Id Asiento contabilizado"
        Me.lblAscIdCap.Text = "Id. Asentament comptabilitzat"
        Me.lblAscIdCap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAsdRefDocument
        '
        Me.txtAsdRefDocument.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsdRefDocument.Location = New System.Drawing.Point(385, 5)
        Me.txtAsdRefDocument.Name = "txtAsdRefDocument"
        Me.txtAsdRefDocument.ReadOnly = True
        Me.txtAsdRefDocument.Size = New System.Drawing.Size(92, 20)
        Me.txtAsdRefDocument.TabIndex = 19
        Me.txtAsdRefDocument.TabStop = False
        Me.txtAsdRefDocument.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(327, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 18)
        Me.Label1.TabIndex = 18
        Me.Label1.Tag = ""
        Me.Label1.Text = "Ref.Doc"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmTransferenciaBancaria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.txtAsdRefDocument)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panDescomptabilitzar)
        Me.Controls.Add(Me.panComptabilitzar)
        Me.Controls.Add(Me.dtpTrBnCapDataExecució)
        Me.Controls.Add(Me.lblDataE)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.grpSEPA)
        Me.Controls.Add(Me.panBase)
        Me.Controls.Add(Me.dgvDet)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.grpBanc)
        Me.Controls.Add(Me.lblMonedaActual)
        Me.Controls.Add(Me.txtTrBnCapImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpTrBnCapDataCreació)
        Me.Controls.Add(Me.txtTrBnCapId)
        Me.Controls.Add(Me.lblDataC)
        Me.Controls.Add(Me.txtTrBnCapObservacions)
        Me.Controls.Add(Me.lblDescripcio)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmTransferenciaBancaria"
        Me.Tag = "2075"
        Me.Text = "Transferències (SEPA34-14)"
        Me.grpSEPA.ResumeLayout(False)
        Me.grpSEPA.PerformLayout()
        Me.panBase.ResumeLayout(False)
        Me.panBase.PerformLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBanc.ResumeLayout(False)
        Me.grpBanc.PerformLayout()
        Me.panComptabilitzar.ResumeLayout(False)
        Me.panDescomptabilitzar.ResumeLayout(False)
        Me.panDescomptabilitzar.PerformLayout()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnDescomptabilitzar As Button
    Friend WithEvents btnComptabilitzar As Button
    Friend WithEvents lblPendentDeComptabilitzar As Label
    Friend WithEvents btnExportarSepa As Button
    Friend WithEvents optSepa34_14XML As RadioButton
    Friend WithEvents optSepa34_14TXT As RadioButton
    Friend WithEvents lblProcésEnCurs As Label
    Friend WithEvents grpSEPA As GroupBox
    Friend WithEvents panBase As Panel
    Friend WithEvents lblTotal As Label
    Friend WithEvents lblQuants As Label
    Friend WithEvents btnLlistar As Button
    Friend WithEvents btnEliminarTransferencia As Button
    Friend WithEvents btnModificarEfecte As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents btnDesar_i_Sortir As Button
    Friend WithEvents btnNouEfecte As Button
    Friend WithEvents btnEliminarEfecte As Button
    Friend WithEvents dgvDet As DataGridView
    Friend WithEvents lblNúmero As Label
    Friend WithEvents grpBanc As GroupBox
    Friend WithEvents lblComDescripció As Label
    Friend WithEvents lblBancCompte As Label
    Friend WithEvents lblxIBAN444210 As Label
    Friend WithEvents lblBanNom As Label
    Friend WithEvents btnTriaBanc As Button
    Friend WithEvents txtTrBnCapBanCodi As TextBox
    Friend WithEvents lblMonedaActual As Label
    Friend WithEvents txtTrBnCapImport As TextBox
    Friend WithEvents lblImport As Label
    Friend WithEvents dtpTrBnCapDataCreació As DateTimePicker
    Friend WithEvents txtTrBnCapId As TextBox
    Friend WithEvents lblDataC As Label
    Friend WithEvents txtTrBnCapObservacions As TextBox
    Friend WithEvents lblDescripcio As Label
    Friend WithEvents dtpTrBnCapDataExecució As DateTimePicker
    Friend WithEvents lblDataE As Label
    Friend WithEvents panComptabilitzar As Panel
    Friend WithEvents panDescomptabilitzar As Panel
    Friend WithEvents txtTrBnCapAscIdCap As TextBox
    Friend WithEvents lblAscIdCap As Label
    Friend WithEvents BS_Detall As BindingSource
    Friend WithEvents txtAsdRefDocument As TextBox
    Friend WithEvents Label1 As Label
End Class
