<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarExcelAssent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExcelAssent))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.LabelDiaris = New System.Windows.Forms.Label()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.txtArxiutxtCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpDadesFull = New System.Windows.Forms.GroupBox()
        Me.grpColsAssent = New System.Windows.Forms.GroupBox()
        Me.txtColCompteDescripció = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtColLínAss = New System.Windows.Forms.TextBox()
        Me.txtColNúmAss = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtColImportH = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtColCCost = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtColControl = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtColCompte = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtColImportD = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtColDescripció = New System.Windows.Forms.TextBox()
        Me.txtColData = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.txtFilaÚltim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFilaPrimer = New System.Windows.Forms.TextBox()
        Me.btnLlegir = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.btnGenerarAssentaments = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comboFulls = New System.Windows.Forms.ComboBox()
        Me.ComboPGC = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpOpcions = New System.Windows.Forms.GroupBox()
        Me.chkFilesEnBlanc = New System.Windows.Forms.CheckBox()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDadesFull.SuspendLayout()
        Me.grpColsAssent.SuspendLayout()
        Me.grpFiles.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpcions.SuspendLayout()
        Me.SuspendLayout()
        '
        'comboDiaris
        '
        Me.comboDiaris.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(5, 544)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 7
        '
        'LabelDiaris
        '
        Me.LabelDiaris.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelDiaris.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDiaris.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDiaris.Location = New System.Drawing.Point(2, 530)
        Me.LabelDiaris.Name = "LabelDiaris"
        Me.LabelDiaris.Size = New System.Drawing.Size(84, 13)
        Me.LabelDiaris.TabIndex = 6
        Me.LabelDiaris.Tag = "Diari destinació{ES}Diario destino"
        Me.LabelDiaris.Text = "Diari destinació"
        Me.LabelDiaris.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 3)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 131
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 3)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 1
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'txtArxiutxtCamí
        '
        Me.txtArxiutxtCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiutxtCamí.Location = New System.Drawing.Point(179, 3)
        Me.txtArxiutxtCamí.Name = "txtArxiutxtCamí"
        Me.txtArxiutxtCamí.ReadOnly = True
        Me.txtArxiutxtCamí.Size = New System.Drawing.Size(784, 20)
        Me.txtArxiutxtCamí.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Arxiu Excel a importar{ES}Fichero Excel a importar"
        Me.Label1.Text = "Arxiu Excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpDadesFull
        '
        Me.grpDadesFull.Controls.Add(Me.grpColsAssent)
        Me.grpDadesFull.Controls.Add(Me.grpFiles)
        Me.grpDadesFull.Controls.Add(Me.btnLlegir)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDadesFull.Location = New System.Drawing.Point(5, 57)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(200, 338)
        Me.grpDadesFull.TabIndex = 5
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Ubicació de dades al full Excel{ES}Ubicación de datos en la hoja Excel"
        Me.grpDadesFull.Text = "Ubicació de dades al full Excel"
        '
        'grpColsAssent
        '
        Me.grpColsAssent.Controls.Add(Me.txtColCompteDescripció)
        Me.grpColsAssent.Controls.Add(Me.Label12)
        Me.grpColsAssent.Controls.Add(Me.txtColLínAss)
        Me.grpColsAssent.Controls.Add(Me.txtColNúmAss)
        Me.grpColsAssent.Controls.Add(Me.Label6)
        Me.grpColsAssent.Controls.Add(Me.Label7)
        Me.grpColsAssent.Controls.Add(Me.txtColImportH)
        Me.grpColsAssent.Controls.Add(Me.Label2)
        Me.grpColsAssent.Controls.Add(Me.txtColCCost)
        Me.grpColsAssent.Controls.Add(Me.Label19)
        Me.grpColsAssent.Controls.Add(Me.txtColControl)
        Me.grpColsAssent.Controls.Add(Me.Label17)
        Me.grpColsAssent.Controls.Add(Me.txtColCompte)
        Me.grpColsAssent.Controls.Add(Me.Label11)
        Me.grpColsAssent.Controls.Add(Me.txtColImportD)
        Me.grpColsAssent.Controls.Add(Me.Label10)
        Me.grpColsAssent.Controls.Add(Me.txtColDescripció)
        Me.grpColsAssent.Controls.Add(Me.txtColData)
        Me.grpColsAssent.Controls.Add(Me.Label8)
        Me.grpColsAssent.Controls.Add(Me.Label9)
        Me.grpColsAssent.ForeColor = System.Drawing.Color.Navy
        Me.grpColsAssent.Location = New System.Drawing.Point(15, 77)
        Me.grpColsAssent.Name = "grpColsAssent"
        Me.grpColsAssent.Size = New System.Drawing.Size(165, 220)
        Me.grpColsAssent.TabIndex = 1
        Me.grpColsAssent.TabStop = False
        Me.grpColsAssent.Tag = "Columnes   ( A - ZZ ){ES}Columnas   ( A - ZZ )"
        Me.grpColsAssent.Text = "Columnes   ( A - ZZ )"
        '
        'txtColCompteDescripció
        '
        Me.txtColCompteDescripció.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCompteDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCompteDescripció.Location = New System.Drawing.Point(137, 112)
        Me.txtColCompteDescripció.MaxLength = 2
        Me.txtColCompteDescripció.Name = "txtColCompteDescripció"
        Me.txtColCompteDescripció.Size = New System.Drawing.Size(22, 20)
        Me.txtColCompteDescripció.TabIndex = 11
        Me.txtColCompteDescripció.Text = "B"
        Me.txtColCompteDescripció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(6, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Tag = "Descripció compte{ES}Descripción cuenta"
        Me.Label12.Text = "Descripció compte"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColLínAss
        '
        Me.txtColLínAss.BackColor = System.Drawing.Color.LightCyan
        Me.txtColLínAss.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColLínAss.Location = New System.Drawing.Point(137, 32)
        Me.txtColLínAss.MaxLength = 2
        Me.txtColLínAss.Name = "txtColLínAss"
        Me.txtColLínAss.Size = New System.Drawing.Size(22, 20)
        Me.txtColLínAss.TabIndex = 3
        Me.txtColLínAss.Text = "B"
        Me.txtColLínAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColNúmAss
        '
        Me.txtColNúmAss.BackColor = System.Drawing.Color.LightCyan
        Me.txtColNúmAss.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColNúmAss.Location = New System.Drawing.Point(137, 12)
        Me.txtColNúmAss.MaxLength = 2
        Me.txtColNúmAss.Name = "txtColNúmAss"
        Me.txtColNúmAss.Size = New System.Drawing.Size(22, 20)
        Me.txtColNúmAss.TabIndex = 1
        Me.txtColNúmAss.Text = "AA"
        Me.txtColNúmAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = "Línia{ES}Linea"
        Me.Label6.Text = "Línia"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = "Número assentament{ES}Número asiento"
        Me.Label7.Text = "Número assentament"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColImportH
        '
        Me.txtColImportH.BackColor = System.Drawing.Color.LightCyan
        Me.txtColImportH.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColImportH.Location = New System.Drawing.Point(137, 172)
        Me.txtColImportH.MaxLength = 2
        Me.txtColImportH.Name = "txtColImportH"
        Me.txtColImportH.Size = New System.Drawing.Size(22, 20)
        Me.txtColImportH.TabIndex = 17
        Me.txtColImportH.Text = "C"
        Me.txtColImportH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 175)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Tag = "Import Haver{ES}Importe Haber"
        Me.Label2.Text = "Import Haver"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCCost
        '
        Me.txtColCCost.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCCost.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCCost.Location = New System.Drawing.Point(137, 132)
        Me.txtColCCost.MaxLength = 2
        Me.txtColCCost.Name = "txtColCCost"
        Me.txtColCCost.Size = New System.Drawing.Size(22, 20)
        Me.txtColCCost.TabIndex = 13
        Me.txtColCCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 135)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Tag = "Centre de Cost{ES}Centro de Coste"
        Me.Label19.Text = "Centre de Cost"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColControl
        '
        Me.txtColControl.BackColor = System.Drawing.Color.LightCyan
        Me.txtColControl.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColControl.Location = New System.Drawing.Point(137, 192)
        Me.txtColControl.MaxLength = 2
        Me.txtColControl.Name = "txtColControl"
        Me.txtColControl.Size = New System.Drawing.Size(22, 20)
        Me.txtColControl.TabIndex = 19
        Me.txtColControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(6, 194)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Tag = "Número document{ES}Número documento"
        Me.Label17.Text = "Número document"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColCompte
        '
        Me.txtColCompte.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCompte.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCompte.Location = New System.Drawing.Point(137, 92)
        Me.txtColCompte.MaxLength = 2
        Me.txtColCompte.Name = "txtColCompte"
        Me.txtColCompte.Size = New System.Drawing.Size(22, 20)
        Me.txtColCompte.TabIndex = 9
        Me.txtColCompte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(6, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Tag = "Codi Compte{ES}Código cuenta"
        Me.Label11.Text = "Codi compte"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColImportD
        '
        Me.txtColImportD.BackColor = System.Drawing.Color.LightCyan
        Me.txtColImportD.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColImportD.Location = New System.Drawing.Point(137, 152)
        Me.txtColImportD.MaxLength = 2
        Me.txtColImportD.Name = "txtColImportD"
        Me.txtColImportD.Size = New System.Drawing.Size(22, 20)
        Me.txtColImportD.TabIndex = 15
        Me.txtColImportD.Text = "C"
        Me.txtColImportD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(6, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Tag = "Import Deure{ES}Importe Debe"
        Me.Label10.Text = "Import Deure"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColDescripció
        '
        Me.txtColDescripció.BackColor = System.Drawing.Color.LightCyan
        Me.txtColDescripció.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColDescripció.Location = New System.Drawing.Point(137, 72)
        Me.txtColDescripció.MaxLength = 2
        Me.txtColDescripció.Name = "txtColDescripció"
        Me.txtColDescripció.Size = New System.Drawing.Size(22, 20)
        Me.txtColDescripció.TabIndex = 7
        Me.txtColDescripció.Text = "B"
        Me.txtColDescripció.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColData
        '
        Me.txtColData.BackColor = System.Drawing.Color.LightCyan
        Me.txtColData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColData.Location = New System.Drawing.Point(137, 52)
        Me.txtColData.MaxLength = 2
        Me.txtColData.Name = "txtColData"
        Me.txtColData.Size = New System.Drawing.Size(22, 20)
        Me.txtColData.TabIndex = 5
        Me.txtColData.Text = "AA"
        Me.txtColData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(6, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Tag = "Descripció assentament{ES}Descripción asiento"
        Me.Label8.Text = "Descripció assentament"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(6, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Tag = "Data{ES}Fecha"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpFiles
        '
        Me.grpFiles.Controls.Add(Me.txtFilaÚltim)
        Me.grpFiles.Controls.Add(Me.Label4)
        Me.grpFiles.Controls.Add(Me.Label5)
        Me.grpFiles.Controls.Add(Me.txtFilaPrimer)
        Me.grpFiles.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grpFiles.Location = New System.Drawing.Point(15, 19)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(165, 57)
        Me.grpFiles.TabIndex = 0
        Me.grpFiles.TabStop = False
        Me.grpFiles.Tag = "Files  (1 ... n){ES}Filas  (1 ... n)"
        Me.grpFiles.Text = "Files  (1 ... n)"
        '
        'txtFilaÚltim
        '
        Me.txtFilaÚltim.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaÚltim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaÚltim.Location = New System.Drawing.Point(107, 32)
        Me.txtFilaÚltim.Name = "txtFilaÚltim"
        Me.txtFilaÚltim.Size = New System.Drawing.Size(51, 20)
        Me.txtFilaÚltim.TabIndex = 3
        Me.txtFilaÚltim.Text = "1"
        Me.txtFilaÚltim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(18, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "1r moviment{ES}1r movimento"
        Me.Label4.Text = "1r moviment"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(15, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Tag = "Últim moviment{ES}Último movimento"
        Me.Label5.Text = "Últim moviment"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilaPrimer
        '
        Me.txtFilaPrimer.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaPrimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaPrimer.Location = New System.Drawing.Point(107, 12)
        Me.txtFilaPrimer.Name = "txtFilaPrimer"
        Me.txtFilaPrimer.Size = New System.Drawing.Size(51, 20)
        Me.txtFilaPrimer.TabIndex = 1
        Me.txtFilaPrimer.Text = "1"
        Me.txtFilaPrimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(29, 300)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(132, 29)
        Me.btnLlegir.TabIndex = 2
        Me.btnLlegir.Tag = "Llegir moviments Excel{ES}Leer movimentos Excel"
        Me.btnLlegir.Text = "Llegir moviments Excel"
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 10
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
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(211, 29)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.Size = New System.Drawing.Size(770, 587)
        Me.DGV1.TabIndex = 8
        '
        'btnGenerarAssentaments
        '
        Me.btnGenerarAssentaments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGenerarAssentaments.BackColor = System.Drawing.Color.GreenYellow
        Me.btnGenerarAssentaments.Location = New System.Drawing.Point(34, 578)
        Me.btnGenerarAssentaments.Name = "btnGenerarAssentaments"
        Me.btnGenerarAssentaments.Size = New System.Drawing.Size(132, 34)
        Me.btnGenerarAssentaments.TabIndex = 9
        Me.btnGenerarAssentaments.Tag = "Generar assentaments {ES}Generar asientos "
        Me.btnGenerarAssentaments.Text = "Generar assentaments "
        Me.btnGenerarAssentaments.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(2, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Tag = "Full{ES}Hoja"
        Me.Label16.Text = "Full"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboFulls
        '
        Me.comboFulls.FormattingEnabled = True
        Me.comboFulls.Location = New System.Drawing.Point(42, 30)
        Me.comboFulls.Name = "comboFulls"
        Me.comboFulls.Size = New System.Drawing.Size(163, 21)
        Me.comboFulls.TabIndex = 4
        '
        'ComboPGC
        '
        Me.ComboPGC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboPGC.FormattingEnabled = True
        Me.ComboPGC.Location = New System.Drawing.Point(5, 494)
        Me.ComboPGC.Name = "ComboPGC"
        Me.ComboPGC.Size = New System.Drawing.Size(128, 21)
        Me.ComboPGC.TabIndex = 133
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(2, 477)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 16)
        Me.Label3.TabIndex = 132
        Me.Label3.Tag = "3040.102"
        Me.Label3.Text = "Pla General de Comptabilitat de referència"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpOpcions
        '
        Me.grpOpcions.Controls.Add(Me.chkFilesEnBlanc)
        Me.grpOpcions.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grpOpcions.Location = New System.Drawing.Point(5, 401)
        Me.grpOpcions.Name = "grpOpcions"
        Me.grpOpcions.Size = New System.Drawing.Size(200, 57)
        Me.grpOpcions.TabIndex = 135
        Me.grpOpcions.TabStop = False
        Me.grpOpcions.Tag = "Altres Opcions{ES}Otras Opciones"
        Me.grpOpcions.Text = "Altres Opcions"
        Me.grpOpcions.Visible = False
        '
        'chkFilesEnBlanc
        '
        Me.chkFilesEnBlanc.AutoSize = True
        Me.chkFilesEnBlanc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFilesEnBlanc.Location = New System.Drawing.Point(15, 19)
        Me.chkFilesEnBlanc.Name = "chkFilesEnBlanc"
        Me.chkFilesEnBlanc.Size = New System.Drawing.Size(118, 17)
        Me.chkFilesEnBlanc.TabIndex = 3
        Me.chkFilesEnBlanc.Tag = "Saltar files en blanc{ES}Santar filas en blanco"
        Me.chkFilesEnBlanc.Text = "Saltar files en blanc"
        Me.chkFilesEnBlanc.UseVisualStyleBackColor = True
        '
        'frmImportarExcelAssent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.Controls.Add(Me.grpOpcions)
        Me.Controls.Add(Me.ComboPGC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.comboFulls)
        Me.Controls.Add(Me.btnGenerarAssentaments)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.comboDiaris)
        Me.Controls.Add(Me.LabelDiaris)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiutxtCamí)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1000, 680)
        Me.Name = "frmImportarExcelAssent"
        Me.Tag = "Importació d'assentaments en format Excel{ES}Importación de asientos en form" & _
            "ato Excel"
        Me.Text = "Importació d'assentaments en format Excel"
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDadesFull.ResumeLayout(False)
        Me.grpColsAssent.ResumeLayout(False)
        Me.grpColsAssent.PerformLayout()
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpcions.ResumeLayout(False)
        Me.grpOpcions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comboDiaris As ComboBox
    Friend WithEvents LabelDiaris As Label
    Friend WithEvents pictVeureDocument As PictureBox
    Friend WithEvents btnTriaArxiu As Button
    Friend WithEvents txtArxiutxtCamí As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents grpDadesFull As GroupBox
    Friend WithEvents grpColsAssent As GroupBox
    Friend WithEvents txtColCCost As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtColControl As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtColCompte As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtColImportD As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtColDescripció As TextBox
    Friend WithEvents txtColData As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents grpFiles As GroupBox
    Friend WithEvents txtFilaÚltim As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtFilaPrimer As TextBox
    Friend WithEvents btnLlegir As Button
    Friend WithEvents txtColLínAss As TextBox
    Friend WithEvents txtColNúmAss As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtColImportH As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripBarraProgrés As ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As ToolStripStatusLabel
    Friend WithEvents DGV1 As DataGridView
    Friend WithEvents btnGenerarAssentaments As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents comboFulls As ComboBox
    Friend WithEvents txtColCompteDescripció As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboPGC As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grpOpcions As System.Windows.Forms.GroupBox
    Friend WithEvents chkFilesEnBlanc As System.Windows.Forms.CheckBox
End Class
