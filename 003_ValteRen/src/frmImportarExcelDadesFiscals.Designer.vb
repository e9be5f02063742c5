<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarExcelDadesFiscals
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExcelDadesFiscals))
        Me.grpFiles = New System.Windows.Forms.GroupBox()
        Me.txtFilaÚltim = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFilaPrimer = New System.Windows.Forms.TextBox()
        Me.txtColNom = New System.Windows.Forms.TextBox()
        Me.txtColNif = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLlegir = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtColObservacions = New System.Windows.Forms.TextBox()
        Me.txtColPaís = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtColContacte = New System.Windows.Forms.TextBox()
        Me.btnAnexionar = New System.Windows.Forms.Button()
        Me.txtColCodiPostal = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtColClave = New System.Windows.Forms.TextBox()
        Me.txtColPoblació = New System.Windows.Forms.TextBox()
        Me.txtColCarrer = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.grpColsAssent = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtColComCodi = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtColBIC = New System.Windows.Forms.TextBox()
        Me.txtColIBAN = New System.Windows.Forms.TextBox()
        Me.txtColTelèfon = New System.Windows.Forms.TextBox()
        Me.txtColEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpDadesFull = New System.Windows.Forms.GroupBox()
        Me.txtArxiutxtCamí = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pictVeureDocument = New System.Windows.Forms.PictureBox()
        Me.btnTriaArxiu = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comboFulls = New System.Windows.Forms.ComboBox()
        Me.grpFiles.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpColsAssent.SuspendLayout()
        Me.grpDadesFull.SuspendLayout()
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpFiles
        '
        Me.grpFiles.Controls.Add(Me.txtFilaÚltim)
        Me.grpFiles.Controls.Add(Me.Label4)
        Me.grpFiles.Controls.Add(Me.Label5)
        Me.grpFiles.Controls.Add(Me.txtFilaPrimer)
        Me.grpFiles.ForeColor = System.Drawing.Color.SaddleBrown
        Me.grpFiles.Location = New System.Drawing.Point(11, 19)
        Me.grpFiles.Name = "grpFiles"
        Me.grpFiles.Size = New System.Drawing.Size(174, 57)
        Me.grpFiles.TabIndex = 0
        Me.grpFiles.TabStop = False
        Me.grpFiles.Tag = "Files  (1 ... n){ES}Filas  (1 ... n)"
        Me.grpFiles.Text = "Files  (1 ... n)"
        '
        'txtFilaÚltim
        '
        Me.txtFilaÚltim.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaÚltim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaÚltim.Location = New System.Drawing.Point(135, 32)
        Me.txtFilaÚltim.Name = "txtFilaÚltim"
        Me.txtFilaÚltim.Size = New System.Drawing.Size(31, 20)
        Me.txtFilaÚltim.TabIndex = 3
        Me.txtFilaÚltim.Text = "1"
        Me.txtFilaÚltim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label4.Location = New System.Drawing.Point(19, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "1a línia de dades{ES}1a linea de datos"
        Me.Label4.Text = "1a línia de dades"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label5.Location = New System.Drawing.Point(16, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Tag = "Última línia de dades{ES}Última linea de datos"
        Me.Label5.Text = "Última línia de dades"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilaPrimer
        '
        Me.txtFilaPrimer.BackColor = System.Drawing.Color.AntiqueWhite
        Me.txtFilaPrimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilaPrimer.Location = New System.Drawing.Point(135, 12)
        Me.txtFilaPrimer.Name = "txtFilaPrimer"
        Me.txtFilaPrimer.Size = New System.Drawing.Size(31, 20)
        Me.txtFilaPrimer.TabIndex = 1
        Me.txtFilaPrimer.Text = "1"
        Me.txtFilaPrimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColNom
        '
        Me.txtColNom.BackColor = System.Drawing.Color.LightCyan
        Me.txtColNom.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColNom.Location = New System.Drawing.Point(137, 32)
        Me.txtColNom.MaxLength = 2
        Me.txtColNom.Name = "txtColNom"
        Me.txtColNom.Size = New System.Drawing.Size(22, 20)
        Me.txtColNom.TabIndex = 3
        Me.txtColNom.Text = "B"
        Me.txtColNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColNif
        '
        Me.txtColNif.BackColor = System.Drawing.Color.LightCyan
        Me.txtColNif.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColNif.Location = New System.Drawing.Point(137, 12)
        Me.txtColNif.MaxLength = 2
        Me.txtColNif.Name = "txtColNif"
        Me.txtColNif.Size = New System.Drawing.Size(22, 20)
        Me.txtColNif.TabIndex = 1
        Me.txtColNif.Text = "AA"
        Me.txtColNif.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Tag = "29"
        Me.Label6.Text = "Nom"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLlegir
        '
        Me.btnLlegir.BackColor = System.Drawing.Color.NavajoWhite
        Me.btnLlegir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLlegir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLlegir.Location = New System.Drawing.Point(37, 405)
        Me.btnLlegir.Name = "btnLlegir"
        Me.btnLlegir.Size = New System.Drawing.Size(132, 29)
        Me.btnLlegir.TabIndex = 2
        Me.btnLlegir.Tag = "Llegir dades  Excel{ES}Leer datos Excel"
        Me.btnLlegir.Text = "Llegir dades Excel"
        Me.btnLlegir.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 7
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
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Tag = ""
        Me.Label7.Text = "NIF"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColObservacions
        '
        Me.txtColObservacions.BackColor = System.Drawing.Color.LightCyan
        Me.txtColObservacions.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColObservacions.Location = New System.Drawing.Point(137, 152)
        Me.txtColObservacions.MaxLength = 2
        Me.txtColObservacions.Name = "txtColObservacions"
        Me.txtColObservacions.Size = New System.Drawing.Size(22, 20)
        Me.txtColObservacions.TabIndex = 15
        Me.txtColObservacions.Text = "C"
        Me.txtColObservacions.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColPaís
        '
        Me.txtColPaís.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPaís.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPaís.Location = New System.Drawing.Point(137, 112)
        Me.txtColPaís.MaxLength = 2
        Me.txtColPaís.Name = "txtColPaís"
        Me.txtColPaís.Size = New System.Drawing.Size(22, 20)
        Me.txtColPaís.TabIndex = 11
        Me.txtColPaís.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(6, 115)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Tag = "9505"
        Me.Label19.Text = "País"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColContacte
        '
        Me.txtColContacte.BackColor = System.Drawing.Color.LightCyan
        Me.txtColContacte.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColContacte.Location = New System.Drawing.Point(136, 217)
        Me.txtColContacte.MaxLength = 2
        Me.txtColContacte.Name = "txtColContacte"
        Me.txtColContacte.Size = New System.Drawing.Size(22, 20)
        Me.txtColContacte.TabIndex = 21
        Me.txtColContacte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAnexionar
        '
        Me.btnAnexionar.BackColor = System.Drawing.Color.GreenYellow
        Me.btnAnexionar.Location = New System.Drawing.Point(19, 500)
        Me.btnAnexionar.Name = "btnAnexionar"
        Me.btnAnexionar.Size = New System.Drawing.Size(166, 34)
        Me.btnAnexionar.TabIndex = 6
        Me.btnAnexionar.Tag = "Anexionar a la taula de dades d'identificació fiscal{ES}Anexionar a la tabla de datos de identificación fiscal"
        Me.btnAnexionar.Text = "Anexionar a la taula de dades d'identificació fiscal"
        Me.btnAnexionar.UseVisualStyleBackColor = False
        '
        'txtColCodiPostal
        '
        Me.txtColCodiPostal.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCodiPostal.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCodiPostal.Location = New System.Drawing.Point(137, 92)
        Me.txtColCodiPostal.MaxLength = 2
        Me.txtColCodiPostal.Name = "txtColCodiPostal"
        Me.txtColCodiPostal.Size = New System.Drawing.Size(22, 20)
        Me.txtColCodiPostal.TabIndex = 9
        Me.txtColCodiPostal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(6, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Tag = "3020.115"
        Me.Label11.Text = "Codi Postal"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColClave
        '
        Me.txtColClave.BackColor = System.Drawing.Color.LightCyan
        Me.txtColClave.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColClave.Location = New System.Drawing.Point(137, 132)
        Me.txtColClave.MaxLength = 2
        Me.txtColClave.Name = "txtColClave"
        Me.txtColClave.Size = New System.Drawing.Size(22, 20)
        Me.txtColClave.TabIndex = 13
        Me.txtColClave.Text = "C"
        Me.txtColClave.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColPoblació
        '
        Me.txtColPoblació.BackColor = System.Drawing.Color.LightCyan
        Me.txtColPoblació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColPoblació.Location = New System.Drawing.Point(137, 72)
        Me.txtColPoblació.MaxLength = 2
        Me.txtColPoblació.Name = "txtColPoblació"
        Me.txtColPoblació.Size = New System.Drawing.Size(22, 20)
        Me.txtColPoblació.TabIndex = 7
        Me.txtColPoblació.Text = "B"
        Me.txtColPoblació.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColCarrer
        '
        Me.txtColCarrer.BackColor = System.Drawing.Color.LightCyan
        Me.txtColCarrer.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColCarrer.Location = New System.Drawing.Point(137, 52)
        Me.txtColCarrer.MaxLength = 2
        Me.txtColCarrer.Name = "txtColCarrer"
        Me.txtColCarrer.Size = New System.Drawing.Size(22, 20)
        Me.txtColCarrer.TabIndex = 5
        Me.txtColCarrer.Text = "AA"
        Me.txtColCarrer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(6, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Tag = "3020.114"
        Me.Label8.Text = "Població"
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
        Me.Label9.Tag = "3020.113"
        Me.Label9.Text = "Carrer"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(211, 56)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidth = 22
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGV1.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV1.Size = New System.Drawing.Size(570, 479)
        Me.DGV1.TabIndex = 8
        '
        'grpColsAssent
        '
        Me.grpColsAssent.Controls.Add(Me.Label20)
        Me.grpColsAssent.Controls.Add(Me.Label18)
        Me.grpColsAssent.Controls.Add(Me.txtColComCodi)
        Me.grpColsAssent.Controls.Add(Me.Label17)
        Me.grpColsAssent.Controls.Add(Me.txtColBIC)
        Me.grpColsAssent.Controls.Add(Me.txtColIBAN)
        Me.grpColsAssent.Controls.Add(Me.txtColTelèfon)
        Me.grpColsAssent.Controls.Add(Me.txtColEmail)
        Me.grpColsAssent.Controls.Add(Me.Label3)
        Me.grpColsAssent.Controls.Add(Me.Label12)
        Me.grpColsAssent.Controls.Add(Me.Label13)
        Me.grpColsAssent.Controls.Add(Me.Label14)
        Me.grpColsAssent.Controls.Add(Me.Label15)
        Me.grpColsAssent.Controls.Add(Me.Label2)
        Me.grpColsAssent.Controls.Add(Me.Label10)
        Me.grpColsAssent.Controls.Add(Me.txtColNom)
        Me.grpColsAssent.Controls.Add(Me.txtColNif)
        Me.grpColsAssent.Controls.Add(Me.Label6)
        Me.grpColsAssent.Controls.Add(Me.Label7)
        Me.grpColsAssent.Controls.Add(Me.txtColObservacions)
        Me.grpColsAssent.Controls.Add(Me.txtColPaís)
        Me.grpColsAssent.Controls.Add(Me.Label19)
        Me.grpColsAssent.Controls.Add(Me.txtColContacte)
        Me.grpColsAssent.Controls.Add(Me.txtColCodiPostal)
        Me.grpColsAssent.Controls.Add(Me.Label11)
        Me.grpColsAssent.Controls.Add(Me.txtColClave)
        Me.grpColsAssent.Controls.Add(Me.txtColPoblació)
        Me.grpColsAssent.Controls.Add(Me.txtColCarrer)
        Me.grpColsAssent.Controls.Add(Me.Label8)
        Me.grpColsAssent.Controls.Add(Me.Label9)
        Me.grpColsAssent.ForeColor = System.Drawing.Color.Navy
        Me.grpColsAssent.Location = New System.Drawing.Point(11, 77)
        Me.grpColsAssent.Name = "grpColsAssent"
        Me.grpColsAssent.Size = New System.Drawing.Size(174, 322)
        Me.grpColsAssent.TabIndex = 1
        Me.grpColsAssent.TabStop = False
        Me.grpColsAssent.Tag = "Columnes   ( A - ZZ ){ES}Columnas   ( A - ZZ )"
        Me.grpColsAssent.Text = "Columnes   ( A - ZZ )"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 178)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Tag = "1023.05"
        Me.Label20.Text = "Pla de comptes"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(6, 191)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(126, 13)
        Me.Label18.TabIndex = 17
        Me.Label18.Tag = "9"
        Me.Label18.Text = "Compte"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColComCodi
        '
        Me.txtColComCodi.BackColor = System.Drawing.Color.LightCyan
        Me.txtColComCodi.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColComCodi.Location = New System.Drawing.Point(137, 188)
        Me.txtColComCodi.MaxLength = 2
        Me.txtColComCodi.Name = "txtColComCodi"
        Me.txtColComCodi.Size = New System.Drawing.Size(22, 20)
        Me.txtColComCodi.TabIndex = 18
        Me.txtColComCodi.Text = "C"
        Me.txtColComCodi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(12, 207)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Tag = "1023.05"
        Me.Label17.Text = "Dades auxiliars"
        '
        'txtColBIC
        '
        Me.txtColBIC.BackColor = System.Drawing.Color.LightCyan
        Me.txtColBIC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColBIC.Location = New System.Drawing.Point(136, 297)
        Me.txtColBIC.MaxLength = 2
        Me.txtColBIC.Name = "txtColBIC"
        Me.txtColBIC.Size = New System.Drawing.Size(22, 20)
        Me.txtColBIC.TabIndex = 29
        Me.txtColBIC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColIBAN
        '
        Me.txtColIBAN.BackColor = System.Drawing.Color.LightCyan
        Me.txtColIBAN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColIBAN.Location = New System.Drawing.Point(136, 277)
        Me.txtColIBAN.MaxLength = 2
        Me.txtColIBAN.Name = "txtColIBAN"
        Me.txtColIBAN.Size = New System.Drawing.Size(22, 20)
        Me.txtColIBAN.TabIndex = 27
        Me.txtColIBAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColTelèfon
        '
        Me.txtColTelèfon.BackColor = System.Drawing.Color.LightCyan
        Me.txtColTelèfon.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColTelèfon.Location = New System.Drawing.Point(136, 257)
        Me.txtColTelèfon.MaxLength = 2
        Me.txtColTelèfon.Name = "txtColTelèfon"
        Me.txtColTelèfon.Size = New System.Drawing.Size(22, 20)
        Me.txtColTelèfon.TabIndex = 25
        Me.txtColTelèfon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColEmail
        '
        Me.txtColEmail.BackColor = System.Drawing.Color.LightCyan
        Me.txtColEmail.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColEmail.Location = New System.Drawing.Point(136, 237)
        Me.txtColEmail.MaxLength = 2
        Me.txtColEmail.Name = "txtColEmail"
        Me.txtColEmail.Size = New System.Drawing.Size(22, 20)
        Me.txtColEmail.TabIndex = 23
        Me.txtColEmail.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(68, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Tag = "1023.051"
        Me.Label3.Text = "Contacte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(68, 300)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 16)
        Me.Label12.TabIndex = 28
        Me.Label12.Tag = "1023.055"
        Me.Label12.Text = "BIC"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(68, 280)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 16)
        Me.Label13.TabIndex = 26
        Me.Label13.Tag = "1023.054"
        Me.Label13.Text = "IBAN"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(68, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 16)
        Me.Label14.TabIndex = 24
        Me.Label14.Tag = "1023.053"
        Me.Label14.Text = "Telèfon"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(68, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Tag = "1023.052"
        Me.Label15.Text = "Email"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Tag = "82"
        Me.Label2.Text = "Observacions"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(3, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 27)
        Me.Label10.TabIndex = 12
        Me.Label10.Tag = "3020.117"
        Me.Label10.Text = "Clave de retenció IRPF per defecte"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpDadesFull
        '
        Me.grpDadesFull.Controls.Add(Me.grpColsAssent)
        Me.grpDadesFull.Controls.Add(Me.grpFiles)
        Me.grpDadesFull.Controls.Add(Me.btnLlegir)
        Me.grpDadesFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDadesFull.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.grpDadesFull.Location = New System.Drawing.Point(3, 56)
        Me.grpDadesFull.Name = "grpDadesFull"
        Me.grpDadesFull.Size = New System.Drawing.Size(200, 441)
        Me.grpDadesFull.TabIndex = 5
        Me.grpDadesFull.TabStop = False
        Me.grpDadesFull.Tag = "Ubicació de dades al full Excel{ES}Ubicación de datos en la hoja Excel"
        Me.grpDadesFull.Text = "Ubicació de dades al full Excel"
        '
        'txtArxiutxtCamí
        '
        Me.txtArxiutxtCamí.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArxiutxtCamí.Location = New System.Drawing.Point(179, 1)
        Me.txtArxiutxtCamí.Name = "txtArxiutxtCamí"
        Me.txtArxiutxtCamí.ReadOnly = True
        Me.txtArxiutxtCamí.Size = New System.Drawing.Size(584, 20)
        Me.txtArxiutxtCamí.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Arxiu excel a importar{ES}Fichero excel a importar"
        Me.Label1.Text = "Arxiu excel a importar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pictVeureDocument
        '
        Me.pictVeureDocument.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictVeureDocument.Image = CType(resources.GetObject("pictVeureDocument.Image"), System.Drawing.Image)
        Me.pictVeureDocument.Location = New System.Drawing.Point(151, 1)
        Me.pictVeureDocument.Name = "pictVeureDocument"
        Me.pictVeureDocument.Size = New System.Drawing.Size(25, 22)
        Me.pictVeureDocument.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictVeureDocument.TabIndex = 142
        Me.pictVeureDocument.TabStop = False
        '
        'btnTriaArxiu
        '
        Me.btnTriaArxiu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTriaArxiu.Image = My.Resources.Resources.CarpetaOberta
        Me.btnTriaArxiu.Location = New System.Drawing.Point(127, 1)
        Me.btnTriaArxiu.Name = "btnTriaArxiu"
        Me.btnTriaArxiu.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaArxiu.TabIndex = 1
        Me.btnTriaArxiu.Tag = ""
        Me.btnTriaArxiu.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(106, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Tag = "Full Excel{ES}Hoja Excel"
        Me.Label16.Text = "Full Excel"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboFulls
        '
        Me.comboFulls.FormattingEnabled = True
        Me.comboFulls.Location = New System.Drawing.Point(179, 24)
        Me.comboFulls.Name = "comboFulls"
        Me.comboFulls.Size = New System.Drawing.Size(163, 21)
        Me.comboFulls.TabIndex = 4
        '
        'frmImportarExcelDadesFiscals
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.comboFulls)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnAnexionar)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.grpDadesFull)
        Me.Controls.Add(Me.pictVeureDocument)
        Me.Controls.Add(Me.btnTriaArxiu)
        Me.Controls.Add(Me.txtArxiutxtCamí)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmImportarExcelDadesFiscals"
        Me.Text = "ImportarExcelDadesFiscals"
        Me.grpFiles.ResumeLayout(False)
        Me.grpFiles.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpColsAssent.ResumeLayout(False)
        Me.grpColsAssent.PerformLayout()
        Me.grpDadesFull.ResumeLayout(False)
        CType(Me.pictVeureDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpFiles As System.Windows.Forms.GroupBox
    Friend WithEvents txtFilaÚltim As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFilaPrimer As System.Windows.Forms.TextBox
    Friend WithEvents txtColNom As System.Windows.Forms.TextBox
    Friend WithEvents txtColNif As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnLlegir As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripBarraProgrés As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtColObservacions As System.Windows.Forms.TextBox
    Friend WithEvents txtColPaís As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtColContacte As System.Windows.Forms.TextBox
    Friend WithEvents btnAnexionar As System.Windows.Forms.Button
    Friend WithEvents txtColCodiPostal As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtColClave As System.Windows.Forms.TextBox
    Friend WithEvents txtColPoblació As System.Windows.Forms.TextBox
    Friend WithEvents txtColCarrer As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents grpColsAssent As System.Windows.Forms.GroupBox
    Friend WithEvents grpDadesFull As System.Windows.Forms.GroupBox
    Friend WithEvents pictVeureDocument As System.Windows.Forms.PictureBox
    Friend WithEvents btnTriaArxiu As System.Windows.Forms.Button
    Friend WithEvents txtArxiutxtCamí As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents comboFulls As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtColBIC As System.Windows.Forms.TextBox
    Friend WithEvents txtColIBAN As System.Windows.Forms.TextBox
    Friend WithEvents txtColTelèfon As System.Windows.Forms.TextBox
    Friend WithEvents txtColEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtColComCodi As System.Windows.Forms.TextBox

End Class
