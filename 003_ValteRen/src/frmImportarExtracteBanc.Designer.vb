<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarExtracteBanc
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExtracteBanc))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtArxiutxtCamí = New System.Windows.Forms.TextBox
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCompte = New System.Windows.Forms.TextBox
        Me.btnTriaCompte = New System.Windows.Forms.Button
        Me.btnTriaArxiu = New System.Windows.Forms.Button
        Me.lblComDescripció = New System.Windows.Forms.Label
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox
        Me.grpDadesFull = New System.Windows.Forms.GroupBox
        Me.txtColCCost = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtColControl = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtColContrapartida = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtColDescripció2 = New System.Windows.Forms.TextBox
        Me.btnLlegir = New System.Windows.Forms.Button
        Me.txtColImport = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtColDescripció = New System.Windows.Forms.TextBox
        Me.txtColData = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtFilaÚltim = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFilaPrimer = New System.Windows.Forms.TextBox
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.comboDiaris = New System.Windows.Forms.ComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpDescripcions = New System.Windows.Forms.GroupBox
        Me.btnCanviarTots = New System.Windows.Forms.Button
        Me.btnCanviar1 = New System.Windows.Forms.Button
        Me.btnCercar = New System.Windows.Forms.Button
        Me.txtCanviar = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCercar = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.grpContrapartides = New System.Windows.Forms.GroupBox
        Me.optCercarContrImport = New System.Windows.Forms.RadioButton
        Me.optCercarContrDescr = New System.Windows.Forms.RadioButton
        Me.txtCercarContrImport = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnTriaContrapartida = New System.Windows.Forms.Button
        Me.btnCanviarTotsContr = New System.Windows.Forms.Button
        Me.btnCanviar1Contr = New System.Windows.Forms.Button
        Me.btnCercarContr = New System.Windows.Forms.Button
        Me.txtContrapartida = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCercarContrDescr = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnTriaContrapartidaDefecte = New System.Windows.Forms.Button
        Me.txtContrapartidaPerDefecte = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnDesar = New System.Windows.Forms.Button
        Me.btnBuidar = New System.Windows.Forms.Button
        Me.btnTriaCCostDefecte = New System.Windows.Forms.Button
        Me.txtCCostPerDefecte = New System.Windows.Forms.TextBox
        Me.lblCCostPerDefecte = New System.Windows.Forms.Label
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDadesFull.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grpDescripcions.SuspendLayout()
        Me.grpContrapartides.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtArxiutxtCamí
        '
        Me.txtArxiutxtCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiutxtCamí.Location = New System.Drawing.Point(188, 27)
        Me.txtArxiutxtCamí.Name = "txtArxiutxtCamí"
        Me.txtArxiutxtCamí.ReadOnly = True
        Me.txtArxiutxtCamí.Size = New System.Drawing.Size(584, 20)
        Me.txtArxiutxtCamí.TabIndex = 8
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(2, 217)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Size = New System.Drawing.Size(777, 301)
        Me.DGV1.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "Compte bancari{ES}Cuenta bancaria"
        Me.Label2.Text = "Compte bancari"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCompte
        '
        Me.txtCompte.Location = New System.Drawing.Point(164, 7)
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.ReadOnly = True
        Me.txtCompte.Size = New System.Drawing.Size(63, 20)
        Me.txtCompte.TabIndex = 2
        Me.txtCompte.Text = "572"
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(136, 5)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 1
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(136, 27)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 7
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Location = New System.Drawing.Point(231, 11)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblComDescripció.TabIndex = 3
        Me.lblComDescripció.Text = "-"
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(160, 27)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 125
        Me.pictVeureDocument.TabStop = False
        '
        'grpDadesFull
        '
        Me.grpDadesFull.Controls.Add(Me.txtColCCost)
        Me.grpDadesFull.Controls.Add(Me.Label19)
        Me.grpDadesFull.Controls.Add(Me.txtColControl)
        Me.grpDadesFull.Controls.Add(Me.Label17)
        Me.grpDadesFull.Controls.Add(Me.txtColContrapartida)
        Me.grpDadesFull.Controls.Add(Me.Label11)
        Me.grpDadesFull.Controls.Add(Me.txtColDescripció2)
        Me.grpDadesFull.Controls.Add(Me.btnLlegir)
        Me.grpDadesFull.Controls.Add(Me.txtColImport)
        Me.grpDadesFull.Controls.Add(Me.Label10)
        Me.grpDadesFull.Controls.Add(Me.txtColDescripció)
        Me.grpDadesFull.Controls.Add(Me.txtColData)
        Me.grpDadesFull.Controls.Add(Me.Label8)
        Me.grpDadesFull.Controls.Add(Me.Label9)
        Me.grpDadesFull.Controls.Add(Me.Label6)
        Me.grpDadesFull.Controls.Add(Me.Label7)
        Me.grpDadesFull.Controls.Add(Me.txtFilaÚltim)
        Me.grpDadesFull.Controls.Add(Me.Label4)
        Me.grpDadesFull.Controls.Add(Me.Label5)
        Me.grpDadesFull.Controls.Add(Me.txtFilaPrimer)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDadesFull.Location = New System.Drawing.Point(2, 64)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(246, 150)
        Me.grpDadesFull.TabIndex = 9
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Ubicació de les dades al full Excel{ES}Ubicación de los datos en la hoja Excel"
        Me.grpDadesFull.Text = "Ubicació de les dades al full Excel"
        '
        'txtColCCost
        '
        Me.txtColCCost.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCCost.Location = New System.Drawing.Point(87, 127)
        Me.txtColCCost.MaxLength = 1
        Me.txtColCCost.Name = "txtColCCost"
        Me.txtColCCost.Size = New System.Drawing.Size(16, 20)
        Me.txtColCCost.TabIndex = 14
        Me.txtColCCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(4, 130)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Tag = "13"
        Me.Label19.Text = "C. Cost"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColControl
        '
        Me.txtColControl.BackColor = System.Drawing.Color.LightCyan
        Me.txtColControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColControl.Location = New System.Drawing.Point(87, 108)
        Me.txtColControl.MaxLength = 1
        Me.txtColControl.Name = "txtColControl"
        Me.txtColControl.Size = New System.Drawing.Size(16, 20)
        Me.txtColControl.TabIndex = 12
        Me.txtColControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(4, 111)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Tag = "Núm.document{ES}Nº documento"
        Me.Label17.Text = "Núm.document"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColContrapartida
        '
        Me.txtColContrapartida.BackColor = System.Drawing.Color.LightCyan
        Me.txtColContrapartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColContrapartida.Location = New System.Drawing.Point(87, 89)
        Me.txtColContrapartida.MaxLength = 1
        Me.txtColContrapartida.Name = "txtColContrapartida"
        Me.txtColContrapartida.Size = New System.Drawing.Size(16, 20)
        Me.txtColContrapartida.TabIndex = 10
        Me.txtColContrapartida.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(5, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Tag = "Cte.contraptda.{ES}Cta.contraptda."
        Me.Label11.Text = "Cte.contraptda."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColDescripció2
        '
        Me.txtColDescripció2.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDescripció2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDescripció2.Location = New System.Drawing.Point(104, 52)
        Me.txtColDescripció2.MaxLength = 1
        Me.txtColDescripció2.Name = "txtColDescripció2"
        Me.txtColDescripció2.Size = New System.Drawing.Size(16, 20)
        Me.txtColDescripció2.TabIndex = 6
        Me.txtColDescripció2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(136, 111)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(102, 29)
        Me.btnLlegir.TabIndex = 19
        Me.btnLlegir.Tag = "Llegir moviments {ES}Leer movimentos "
        Me.btnLlegir.Text = "Llegir moviments "
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'txtColImport
        '
        Me.txtColImport.BackColor = System.Drawing.Color.LightCyan
        Me.txtColImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColImport.Location = New System.Drawing.Point(87, 71)
        Me.txtColImport.MaxLength = 1
        Me.txtColImport.Name = "txtColImport"
        Me.txtColImport.Size = New System.Drawing.Size(16, 20)
        Me.txtColImport.TabIndex = 8
        Me.txtColImport.Text = "C"
        Me.txtColImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(5, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Tag = "Import{ES}Importe"
        Me.Label10.Text = "Import"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColDescripció
        '
        Me.txtColDescripció.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDescripció.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDescripció.Location = New System.Drawing.Point(87, 52)
        Me.txtColDescripció.MaxLength = 1
        Me.txtColDescripció.Name = "txtColDescripció"
        Me.txtColDescripció.Size = New System.Drawing.Size(16, 20)
        Me.txtColDescripció.TabIndex = 5
        Me.txtColDescripció.Text = "B"
        Me.txtColDescripció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColData
        '
        Me.txtColData.BackColor = System.Drawing.Color.LightCyan
        Me.txtColData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColData.Location = New System.Drawing.Point(87, 31)
        Me.txtColData.MaxLength = 1
        Me.txtColData.Name = "txtColData"
        Me.txtColData.Size = New System.Drawing.Size(16, 20)
        Me.txtColData.TabIndex = 3
        Me.txtColData.Text = "A"
        Me.txtColData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(5, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "Descripcions{ES}Descripciones"
        Me.Label8.Text = "Descripcions"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(5, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Tag = "Data{ES}Fecha"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Tag = "Columnes   ( A-Z ){ES}Columnas   ( A-Z )"
        Me.Label6.Text = "Columnes   ( A-Z )"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label7.Location = New System.Drawing.Point(124, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Tag = "Files  (1 ... n){ES}Filas  (1 ... n)"
        Me.Label7.Text = "Files  (1 ... n)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFilaÚltim
        '
        Me.txtFilaÚltim.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaÚltim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaÚltim.Location = New System.Drawing.Point(211, 51)
        Me.txtFilaÚltim.Name = "txtFilaÚltim"
        Me.txtFilaÚltim.Size = New System.Drawing.Size(32, 20)
        Me.txtFilaÚltim.TabIndex = 18
        Me.txtFilaÚltim.Text = "1"
        Me.txtFilaÚltim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(113, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Tag = "1r moviment{ES}1r movimento"
        Me.Label4.Text = "1r moviment"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(124, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Tag = "Últim moviment{ES}Último movimento"
        Me.Label5.Text = "Últim moviment"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilaPrimer
        '
        Me.txtFilaPrimer.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaPrimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaPrimer.Location = New System.Drawing.Point(211, 31)
        Me.txtFilaPrimer.Name = "txtFilaPrimer"
        Me.txtFilaPrimer.Size = New System.Drawing.Size(32, 20)
        Me.txtFilaPrimer.TabIndex = 16
        Me.txtFilaPrimer.Text = "1"
        Me.txtFilaPrimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.GreenYellow
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(700, 178)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(80, 34)
        Me.btnGenerarAssentaments.TabIndex = 18
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(516, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Tag = "Diari destinació{ES}Diario destino"
        Me.Label3.Text = "Diari destinació"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(603, 5)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 5
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 21
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripBarraProgrés
        '
        Me.ToolStripBarraProgrés.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBarraProgrés.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripBarraProgrés.Name = "ToolStripBarraProgrés"
        Me.ToolStripBarraProgrés.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripBarraProgrés.Text = "__________"
        Me.ToolStripBarraProgrés.Visible = False
        '
        'ToolStripProcésEnCurs
        '
        Me.ToolStripProcésEnCurs.Name = "ToolStripProcésEnCurs"
        Me.ToolStripProcésEnCurs.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripProcésEnCurs.Text = "--"
        '
        'grpDescripcions
        '
        Me.grpDescripcions.Controls.Add(Me.btnCanviarTots)
        Me.grpDescripcions.Controls.Add(Me.btnCanviar1)
        Me.grpDescripcions.Controls.Add(Me.btnCercar)
        Me.grpDescripcions.Controls.Add(Me.txtCanviar)
        Me.grpDescripcions.Controls.Add(Me.Label13)
        Me.grpDescripcions.Controls.Add(Me.txtCercar)
        Me.grpDescripcions.Controls.Add(Me.Label12)
        Me.grpDescripcions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDescripcions.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDescripcions.Location = New System.Drawing.Point(250, 99)
        Me.grpDescripcions.Name = "grpDescripcions"
        Me.grpDescripcions.Size = New System.Drawing.Size(224, 115)
        Me.grpDescripcions.TabIndex = 10
        Me.grpDescripcions.TabStop = False
        Me.grpDescripcions.Tag = "Descripcions{ES}Descripciones"
        Me.grpDescripcions.Text = "Descripcions"
        '
        'btnCanviarTots
        '
        Me.btnCanviarTots.BackColor = System.Drawing.Color.Yellow
        Me.btnCanviarTots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanviarTots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCanviarTots.Location = New System.Drawing.Point(153, 77)
        Me.btnCanviarTots.Name = "btnCanviarTots"
        Me.btnCanviarTots.Size = New System.Drawing.Size(67, 34)
        Me.btnCanviarTots.TabIndex = 6
        Me.btnCanviarTots.Tag = "canviar TOTS{ES}cambiar TODOS"
        Me.btnCanviarTots.Text = "canviar TOTS"
        Me.btnCanviarTots.UseVisualStyleBackColor = False
        '
        'btnCanviar1
        '
        Me.btnCanviar1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnCanviar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanviar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCanviar1.Location = New System.Drawing.Point(79, 77)
        Me.btnCanviar1.Name = "btnCanviar1"
        Me.btnCanviar1.Size = New System.Drawing.Size(67, 34)
        Me.btnCanviar1.TabIndex = 5
        Me.btnCanviar1.Tag = "canviar el següent{ES}cambiar el siguiente"
        Me.btnCanviar1.Text = "canviar el següent"
        Me.btnCanviar1.UseVisualStyleBackColor = False
        '
        'btnCercar
        '
        Me.btnCercar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCercar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCercar.Location = New System.Drawing.Point(4, 78)
        Me.btnCercar.Name = "btnCercar"
        Me.btnCercar.Size = New System.Drawing.Size(67, 34)
        Me.btnCercar.TabIndex = 4
        Me.btnCercar.Tag = "cercar el següent{ES}buscar el siguiente"
        Me.btnCercar.Text = "cercar el següent"
        Me.btnCercar.UseVisualStyleBackColor = True
        '
        'txtCanviar
        '
        Me.txtCanviar.BackColor = System.Drawing.SystemColors.Info
        Me.txtCanviar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCanviar.Location = New System.Drawing.Point(37, 57)
        Me.txtCanviar.Name = "txtCanviar"
        Me.txtCanviar.Size = New System.Drawing.Size(181, 20)
        Me.txtCanviar.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(11, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Tag = "canviar per{ES}cambiar por"
        Me.Label13.Text = "canviar per"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCercar
        '
        Me.txtCercar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCercar.Location = New System.Drawing.Point(37, 26)
        Me.txtCercar.Name = "txtCercar"
        Me.txtCercar.Size = New System.Drawing.Size(181, 20)
        Me.txtCercar.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Tag = "cercar{ES}buscar"
        Me.Label12.Text = "cercar"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpContrapartides
        '
        Me.grpContrapartides.Controls.Add(Me.optCercarContrImport)
        Me.grpContrapartides.Controls.Add(Me.optCercarContrDescr)
        Me.grpContrapartides.Controls.Add(Me.txtCercarContrImport)
        Me.grpContrapartides.Controls.Add(Me.Label16)
        Me.grpContrapartides.Controls.Add(Me.btnTriaContrapartida)
        Me.grpContrapartides.Controls.Add(Me.btnCanviarTotsContr)
        Me.grpContrapartides.Controls.Add(Me.btnCanviar1Contr)
        Me.grpContrapartides.Controls.Add(Me.btnCercarContr)
        Me.grpContrapartides.Controls.Add(Me.txtContrapartida)
        Me.grpContrapartides.Controls.Add(Me.Label14)
        Me.grpContrapartides.Controls.Add(Me.txtCercarContrDescr)
        Me.grpContrapartides.Controls.Add(Me.Label15)
        Me.grpContrapartides.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContrapartides.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpContrapartides.Location = New System.Drawing.Point(476, 89)
        Me.grpContrapartides.Name = "grpContrapartides"
        Me.grpContrapartides.Size = New System.Drawing.Size(224, 125)
        Me.grpContrapartides.TabIndex = 17
        Me.grpContrapartides.TabStop = False
        Me.grpContrapartides.Tag = "Contrapartides{ES}Contrapartidas"
        Me.grpContrapartides.Text = "Contrapartides"
        '
        'optCercarContrImport
        '
        Me.optCercarContrImport.AutoSize = True
        Me.optCercarContrImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCercarContrImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCercarContrImport.Location = New System.Drawing.Point(7, 44)
        Me.optCercarContrImport.Name = "optCercarContrImport"
        Me.optCercarContrImport.Size = New System.Drawing.Size(53, 17)
        Me.optCercarContrImport.TabIndex = 11
        Me.optCercarContrImport.Tag = "import{ES}importe"
        Me.optCercarContrImport.Text = "import"
        Me.optCercarContrImport.UseVisualStyleBackColor = True
        '
        'optCercarContrDescr
        '
        Me.optCercarContrDescr.AutoSize = True
        Me.optCercarContrDescr.Checked = True
        Me.optCercarContrDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCercarContrDescr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCercarContrDescr.Location = New System.Drawing.Point(7, 24)
        Me.optCercarContrDescr.Name = "optCercarContrDescr"
        Me.optCercarContrDescr.Size = New System.Drawing.Size(73, 17)
        Me.optCercarContrDescr.TabIndex = 10
        Me.optCercarContrDescr.TabStop = True
        Me.optCercarContrDescr.Tag = "descripció{ES}descripción"
        Me.optCercarContrDescr.Text = "descripció"
        Me.optCercarContrDescr.UseVisualStyleBackColor = True
        '
        'txtCercarContrImport
        '
        Me.txtCercarContrImport.BackColor = System.Drawing.SystemColors.Window
        Me.txtCercarContrImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCercarContrImport.Location = New System.Drawing.Point(83, 43)
        Me.txtCercarContrImport.MaxLength = 9
        Me.txtCercarContrImport.Name = "txtCercarContrImport"
        Me.txtCercarContrImport.Size = New System.Drawing.Size(61, 20)
        Me.txtCercarContrImport.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(80, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(0, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaContrapartida
        '
        Me.btnTriaContrapartida.AutoSize = True
        Me.btnTriaContrapartida.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaContrapartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaContrapartida.Image = CType(resources.GetObject("btnTriaContrapartida.Image"), System.Drawing.Image)
        Me.btnTriaContrapartida.Location = New System.Drawing.Point(133, 65)
        Me.btnTriaContrapartida.Name = "btnTriaContrapartida"
        Me.btnTriaContrapartida.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaContrapartida.TabIndex = 5
        Me.btnTriaContrapartida.UseVisualStyleBackColor = True
        '
        'btnCanviarTotsContr
        '
        Me.btnCanviarTotsContr.BackColor = System.Drawing.Color.Yellow
        Me.btnCanviarTotsContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanviarTotsContr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCanviarTotsContr.Location = New System.Drawing.Point(151, 89)
        Me.btnCanviarTotsContr.Name = "btnCanviarTotsContr"
        Me.btnCanviarTotsContr.Size = New System.Drawing.Size(67, 34)
        Me.btnCanviarTotsContr.TabIndex = 9
        Me.btnCanviarTotsContr.Tag = "canviar TOTS{ES}cambiar TODOS"
        Me.btnCanviarTotsContr.Text = "canviar TOTS"
        Me.btnCanviarTotsContr.UseVisualStyleBackColor = False
        '
        'btnCanviar1Contr
        '
        Me.btnCanviar1Contr.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.btnCanviar1Contr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanviar1Contr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCanviar1Contr.Location = New System.Drawing.Point(78, 89)
        Me.btnCanviar1Contr.Name = "btnCanviar1Contr"
        Me.btnCanviar1Contr.Size = New System.Drawing.Size(67, 34)
        Me.btnCanviar1Contr.TabIndex = 8
        Me.btnCanviar1Contr.Tag = "canviar el següent{ES}cambiar el siguiente"
        Me.btnCanviar1Contr.Text = "canviar el següent"
        Me.btnCanviar1Contr.UseVisualStyleBackColor = False
        '
        'btnCercarContr
        '
        Me.btnCercarContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCercarContr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCercarContr.Location = New System.Drawing.Point(4, 89)
        Me.btnCercarContr.Name = "btnCercarContr"
        Me.btnCercarContr.Size = New System.Drawing.Size(67, 34)
        Me.btnCercarContr.TabIndex = 7
        Me.btnCercarContr.Tag = "cercar el següent{ES}buscar el siguiente"
        Me.btnCercarContr.Text = "cercar el següent"
        Me.btnCercarContr.UseVisualStyleBackColor = True
        '
        'txtContrapartida
        '
        Me.txtContrapartida.BackColor = System.Drawing.SystemColors.Info
        Me.txtContrapartida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrapartida.Location = New System.Drawing.Point(156, 67)
        Me.txtContrapartida.MaxLength = 9
        Me.txtContrapartida.Name = "txtContrapartida"
        Me.txtContrapartida.Size = New System.Drawing.Size(61, 20)
        Me.txtContrapartida.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(1, 70)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(132, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Tag = "establir contrapartida a{ES}establecer contrapartida a"
        Me.Label14.Text = "establir contrapartida a"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCercarContrDescr
        '
        Me.txtCercarContrDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCercarContrDescr.Location = New System.Drawing.Point(83, 23)
        Me.txtCercarContrDescr.Name = "txtCercarContrDescr"
        Me.txtCercarContrDescr.Size = New System.Drawing.Size(134, 20)
        Me.txtCercarContrDescr.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(5, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Tag = "cercar per{ES}buscar por"
        Me.Label15.Text = "cercar per"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnTriaContrapartidaDefecte
        '
        Me.btnTriaContrapartidaDefecte.AutoSize = True
        Me.btnTriaContrapartidaDefecte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaContrapartidaDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaContrapartidaDefecte.Image = CType(resources.GetObject("btnTriaContrapartidaDefecte.Image"), System.Drawing.Image)
        Me.btnTriaContrapartidaDefecte.Location = New System.Drawing.Point(619, 46)
        Me.btnTriaContrapartidaDefecte.Name = "btnTriaContrapartidaDefecte"
        Me.btnTriaContrapartidaDefecte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaContrapartidaDefecte.TabIndex = 12
        Me.btnTriaContrapartidaDefecte.UseVisualStyleBackColor = True
        '
        'txtContrapartidaPerDefecte
        '
        Me.txtContrapartidaPerDefecte.BackColor = System.Drawing.SystemColors.Window
        Me.txtContrapartidaPerDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContrapartidaPerDefecte.Location = New System.Drawing.Point(645, 48)
        Me.txtContrapartidaPerDefecte.MaxLength = 9
        Me.txtContrapartidaPerDefecte.Name = "txtContrapartidaPerDefecte"
        Me.txtContrapartidaPerDefecte.Size = New System.Drawing.Size(61, 20)
        Me.txtContrapartidaPerDefecte.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(491, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(127, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Tag = "Contrapartida per defecte{ES}Contrapartida por defecto"
        Me.Label18.Text = "Contrapartida per defecte"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDesar
        '
        Me.btnDesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDesar.Location = New System.Drawing.Point(9, 518)
        Me.btnDesar.Name = "btnDesar"
        Me.btnDesar.Size = New System.Drawing.Size(76, 22)
        Me.btnDesar.TabIndex = 19
        Me.btnDesar.Tag = "Desar{ES}Guardar"
        Me.btnDesar.Text = "Desar"
        Me.btnDesar.UseVisualStyleBackColor = True
        '
        'btnBuidar
        '
        Me.btnBuidar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBuidar.Location = New System.Drawing.Point(91, 518)
        Me.btnBuidar.Name = "btnBuidar"
        Me.btnBuidar.Size = New System.Drawing.Size(76, 22)
        Me.btnBuidar.TabIndex = 20
        Me.btnBuidar.Tag = "Buidar{ES}Vaciar"
        Me.btnBuidar.Text = "Buidar"
        Me.btnBuidar.UseVisualStyleBackColor = True
        '
        'btnTriaCCostDefecte
        '
        Me.btnTriaCCostDefecte.AutoSize = True
        Me.btnTriaCCostDefecte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCCostDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCCostDefecte.Image = CType(resources.GetObject("btnTriaCCostDefecte.Image"), System.Drawing.Image)
        Me.btnTriaCCostDefecte.Location = New System.Drawing.Point(619, 68)
        Me.btnTriaCCostDefecte.Name = "btnTriaCCostDefecte"
        Me.btnTriaCCostDefecte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCCostDefecte.TabIndex = 15
        Me.btnTriaCCostDefecte.UseVisualStyleBackColor = True
        '
        'txtCCostPerDefecte
        '
        Me.txtCCostPerDefecte.BackColor = System.Drawing.SystemColors.Window
        Me.txtCCostPerDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCCostPerDefecte.Location = New System.Drawing.Point(645, 70)
        Me.txtCCostPerDefecte.MaxLength = 9
        Me.txtCCostPerDefecte.Name = "txtCCostPerDefecte"
        Me.txtCCostPerDefecte.Size = New System.Drawing.Size(61, 20)
        Me.txtCCostPerDefecte.TabIndex = 16
        '
        'lblCCostPerDefecte
        '
        Me.lblCCostPerDefecte.AutoSize = True
        Me.lblCCostPerDefecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCostPerDefecte.Location = New System.Drawing.Point(491, 73)
        Me.lblCCostPerDefecte.Name = "lblCCostPerDefecte"
        Me.lblCCostPerDefecte.Size = New System.Drawing.Size(119, 13)
        Me.lblCCostPerDefecte.TabIndex = 14
        Me.lblCCostPerDefecte.Tag = "Centre Cost per defecte{ES}Centro Coste por defecto"
        Me.lblCCostPerDefecte.Text = "Centre Cost per defecte"
        Me.lblCCostPerDefecte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmImportarExtracteBanc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnTriaCCostDefecte)
        Me.Controls.Add(Me.txtCCostPerDefecte)
        Me.Controls.Add(Me.lblCCostPerDefecte)
        Me.Controls.Add(Me.btnBuidar)
        Me.Controls.Add(Me.btnDesar)
        Me.Controls.Add(Me.btnTriaContrapartidaDefecte)
        Me.Controls.Add(Me.txtContrapartidaPerDefecte)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btnGenerarAssentaments)
        Me.Controls.Add(Me.grpContrapartides)
        Me.Controls.Add(Me.grpDescripcions)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtCompte)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiutxtCamí)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmImportarExtracteBanc"
        Me.Tag = "Importació d'un extracte bancari en Excel{ES}Importación de un extracto bancario en Excel"
        Me.Text = "Importació d'un extracte bancari en Excel"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDadesFull.ResumeLayout(False)
        Me.grpDadesFull.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpDescripcions.ResumeLayout(False)
        Me.grpDescripcions.PerformLayout()
        Me.grpContrapartides.ResumeLayout(False)
        Me.grpContrapartides.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArxiutxtCamí As System.Windows.Forms.TextBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents pictVeureDocument As System.Windows.Forms.PictureBox
    Friend WithEvents grpDadesFull As System.Windows.Forms.GroupBox
    Friend WithEvents txtColImport As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtColDescripció As System.Windows.Forms.TextBox
    Friend WithEvents txtColData As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFilaÚltim As System.Windows.Forms.TextBox
    Friend WithEvents txtFilaPrimer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnLlegir As System.Windows.Forms.Button
    Friend WithEvents txtColDescripció2 As System.Windows.Forms.TextBox
    Friend WithEvents btnGenerarAssentaments As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboDiaris As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtColContrapartida As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCanviar As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCercar As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnCanviarTots As System.Windows.Forms.Button
    Friend WithEvents btnCanviar1 As System.Windows.Forms.Button
    Friend WithEvents btnCercar As System.Windows.Forms.Button
    Friend WithEvents grpContrapartides As System.Windows.Forms.GroupBox
    Friend WithEvents btnCanviarTotsContr As System.Windows.Forms.Button
    Friend WithEvents btnCanviar1Contr As System.Windows.Forms.Button
    Friend WithEvents btnCercarContr As System.Windows.Forms.Button
    Friend WithEvents txtContrapartida As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCercarContrDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnTriaContrapartida As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtCercarContrImport As System.Windows.Forms.TextBox
    Friend WithEvents optCercarContrImport As System.Windows.Forms.RadioButton
    Friend WithEvents optCercarContrDescr As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtColControl As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnTriaContrapartidaDefecte As System.Windows.Forms.Button
    Friend WithEvents txtContrapartidaPerDefecte As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnDesar As System.Windows.Forms.Button
    Friend WithEvents btnBuidar As System.Windows.Forms.Button
    Friend WithEvents grpDescripcions As System.Windows.Forms.GroupBox
    Friend WithEvents txtColCCost As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnTriaCCostDefecte As System.Windows.Forms.Button
    Friend WithEvents txtCCostPerDefecte As System.Windows.Forms.TextBox
    Friend WithEvents lblCCostPerDefecte As System.Windows.Forms.Label
End Class
