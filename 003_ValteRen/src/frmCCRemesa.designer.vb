<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCRemesa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCRemesa))
        Me.grpCaixa = New System.Windows.Forms.GroupBox()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.lblRemCapCaixa = New System.Windows.Forms.Label()
        Me.lblxIBAN444210 = New System.Windows.Forms.Label()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.txtRemCapBanc = New System.Windows.Forms.TextBox()
        Me.txtRemCapDescripció = New System.Windows.Forms.TextBox()
        Me.lblDescripcio = New System.Windows.Forms.Label()
        Me.lblMonedaActual = New System.Windows.Forms.Label()
        Me.txtRemCapImport = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.dtpRemCapData = New System.Windows.Forms.DateTimePicker()
        Me.txtRemCapId = New System.Windows.Forms.TextBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNúmero = New System.Windows.Forms.Label()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblQuants = New System.Windows.Forms.Label()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.btnCanviVenciment = New System.Windows.Forms.Button()
        Me.btnModificarEfecte = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.btnNouEfecte = New System.Windows.Forms.Button()
        Me.btnEliminarEfecte = New System.Windows.Forms.Button()
        Me.grpSEPA = New System.Windows.Forms.GroupBox()
        Me.btnExportarSepa = New System.Windows.Forms.Button()
        Me.optSepa19_44XML = New System.Windows.Forms.RadioButton()
        Me.optSepa19_14XML = New System.Windows.Forms.RadioButton()
        Me.lblPendentDeComptabilitzar = New System.Windows.Forms.Label()
        Me.btnDescomptabilitzar = New System.Windows.Forms.Button()
        Me.btnComptabilitzar = New System.Windows.Forms.Button()
        Me.btnEliminarRemesa = New System.Windows.Forms.Button()
        Me.btnImpagats = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grpCaixa.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.grpSEPA.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpCaixa
        '
        Me.grpCaixa.Controls.Add(Me.lblComDescripció)
        Me.grpCaixa.Controls.Add(Me.lblRemCapCaixa)
        Me.grpCaixa.Controls.Add(Me.lblxIBAN444210)
        Me.grpCaixa.Controls.Add(Me.lblBanNom)
        Me.grpCaixa.Controls.Add(Me.btnTriaBanc)
        Me.grpCaixa.Controls.Add(Me.txtRemCapBanc)
        Me.grpCaixa.ForeColor = System.Drawing.Color.Navy
        Me.grpCaixa.Location = New System.Drawing.Point(12, 38)
        Me.grpCaixa.Name = "grpCaixa"
        Me.grpCaixa.Size = New System.Drawing.Size(312, 83)
        Me.grpCaixa.TabIndex = 7
        Me.grpCaixa.TabStop = False
        Me.grpCaixa.Tag = "81"
        Me.grpCaixa.Text = "Banc"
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
        'lblRemCapCaixa
        '
        Me.lblRemCapCaixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemCapCaixa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRemCapCaixa.Location = New System.Drawing.Point(8, 58)
        Me.lblRemCapCaixa.Name = "lblRemCapCaixa"
        Me.lblRemCapCaixa.Size = New System.Drawing.Size(80, 13)
        Me.lblRemCapCaixa.TabIndex = 6
        Me.lblRemCapCaixa.Tag = ""
        Me.lblRemCapCaixa.Text = "_"
        Me.lblRemCapCaixa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'txtRemCapBanc
        '
        Me.txtRemCapBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemCapBanc.Location = New System.Drawing.Point(6, 15)
        Me.txtRemCapBanc.MaxLength = 9
        Me.txtRemCapBanc.Name = "txtRemCapBanc"
        Me.txtRemCapBanc.Size = New System.Drawing.Size(63, 20)
        Me.txtRemCapBanc.TabIndex = 0
        '
        'txtRemCapDescripció
        '
        Me.txtRemCapDescripció.Location = New System.Drawing.Point(18, 142)
        Me.txtRemCapDescripció.MaxLength = 35
        Me.txtRemCapDescripció.Name = "txtRemCapDescripció"
        Me.txtRemCapDescripció.Size = New System.Drawing.Size(300, 20)
        Me.txtRemCapDescripció.TabIndex = 10
        '
        'lblDescripcio
        '
        Me.lblDescripcio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcio.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcio.Location = New System.Drawing.Point(17, 126)
        Me.lblDescripcio.Name = "lblDescripcio"
        Me.lblDescripcio.Size = New System.Drawing.Size(154, 13)
        Me.lblDescripcio.TabIndex = 9
        Me.lblDescripcio.Tag = "10"
        Me.lblDescripcio.Text = "Descripció"
        Me.lblDescripcio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMonedaActual
        '
        Me.lblMonedaActual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonedaActual.ForeColor = System.Drawing.Color.Navy
        Me.lblMonedaActual.Location = New System.Drawing.Point(464, 6)
        Me.lblMonedaActual.Name = "lblMonedaActual"
        Me.lblMonedaActual.Size = New System.Drawing.Size(24, 18)
        Me.lblMonedaActual.TabIndex = 6
        Me.lblMonedaActual.Tag = ""
        Me.lblMonedaActual.Text = "€"
        Me.lblMonedaActual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemCapImport
        '
        Me.txtRemCapImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemCapImport.Location = New System.Drawing.Point(369, 6)
        Me.txtRemCapImport.Name = "txtRemCapImport"
        Me.txtRemCapImport.ReadOnly = True
        Me.txtRemCapImport.Size = New System.Drawing.Size(92, 20)
        Me.txtRemCapImport.TabIndex = 5
        Me.txtRemCapImport.TabStop = False
        Me.txtRemCapImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImport
        '
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Navy
        Me.lblImport.Location = New System.Drawing.Point(318, 6)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(48, 18)
        Me.lblImport.TabIndex = 4
        Me.lblImport.Tag = "Import{ES}Importe"
        Me.lblImport.Text = "Import"
        Me.lblImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpRemCapData
        '
        Me.dtpRemCapData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpRemCapData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRemCapData.Location = New System.Drawing.Point(190, 6)
        Me.dtpRemCapData.Name = "dtpRemCapData"
        Me.dtpRemCapData.Size = New System.Drawing.Size(101, 20)
        Me.dtpRemCapData.TabIndex = 3
        '
        'txtRemCapId
        '
        Me.txtRemCapId.Enabled = False
        Me.txtRemCapId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemCapId.Location = New System.Drawing.Point(47, 6)
        Me.txtRemCapId.Name = "txtRemCapId"
        Me.txtRemCapId.ReadOnly = True
        Me.txtRemCapId.Size = New System.Drawing.Size(64, 20)
        Me.txtRemCapId.TabIndex = 1
        Me.txtRemCapId.TabStop = False
        Me.txtRemCapId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Navy
        Me.lblData.Location = New System.Drawing.Point(144, 6)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(43, 18)
        Me.lblData.TabIndex = 2
        Me.lblData.Tag = "Data{ES}Fecha"
        Me.lblData.Text = "Data"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNúmero
        '
        Me.lblNúmero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNúmero.ForeColor = System.Drawing.Color.Navy
        Me.lblNúmero.Location = New System.Drawing.Point(13, 6)
        Me.lblNúmero.Name = "lblNúmero"
        Me.lblNúmero.Size = New System.Drawing.Size(33, 18)
        Me.lblNúmero.TabIndex = 0
        Me.lblNúmero.Tag = ""
        Me.lblNúmero.Text = "Núm."
        Me.lblNúmero.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(3, 177)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(875, 296)
        Me.dgv1.TabIndex = 18
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.lblTotal)
        Me.Panel2.Controls.Add(Me.lblQuants)
        Me.Panel2.Controls.Add(Me.btnLlistar)
        Me.Panel2.Controls.Add(Me.btnCanviVenciment)
        Me.Panel2.Controls.Add(Me.btnModificarEfecte)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Panel2.Controls.Add(Me.btnNouEfecte)
        Me.Panel2.Controls.Add(Me.btnEliminarEfecte)
        Me.Panel2.Location = New System.Drawing.Point(0, 479)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 82)
        Me.Panel2.TabIndex = 16
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(316, 12)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(72, 13)
        Me.lblTotal.TabIndex = 10
        Me.lblTotal.Text = "0"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQuants
        '
        Me.lblQuants.AutoSize = True
        Me.lblQuants.Location = New System.Drawing.Point(282, 12)
        Me.lblQuants.Name = "lblQuants"
        Me.lblQuants.Size = New System.Drawing.Size(13, 13)
        Me.lblQuants.TabIndex = 9
        Me.lblQuants.Text = "0"
        Me.lblQuants.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.BackColor = System.Drawing.Color.PaleGreen
        Me.lblProcésEnCurs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(254, 200)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(406, 28)
        Me.lblProcésEnCurs.TabIndex = 8
        Me.lblProcésEnCurs.Text = "-"
        Me.lblProcésEnCurs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProcésEnCurs.Visible = False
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
        'btnCanviVenciment
        '
        Me.btnCanviVenciment.BackColor = System.Drawing.Color.Silver
        Me.btnCanviVenciment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCanviVenciment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCanviVenciment.Location = New System.Drawing.Point(401, 3)
        Me.btnCanviVenciment.Name = "btnCanviVenciment"
        Me.btnCanviVenciment.Size = New System.Drawing.Size(112, 47)
        Me.btnCanviVenciment.TabIndex = 6
        Me.btnCanviVenciment.TabStop = False
        Me.btnCanviVenciment.Tag = "Modificar el venciment d'un grup d'efectes{ES}Modificar el vencimiento de un grup" & _
            "o de efectos"
        Me.btnCanviVenciment.Text = "Modificar el venciment d'un grup d'efectes"
        Me.btnCanviVenciment.UseVisualStyleBackColor = False
        '
        'btnModificarEfecte
        '
        Me.btnModificarEfecte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificarEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificarEfecte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnModificarEfecte.Location = New System.Drawing.Point(158, 3)
        Me.btnModificarEfecte.Name = "btnModificarEfecte"
        Me.btnModificarEfecte.Size = New System.Drawing.Size(74, 35)
        Me.btnModificarEfecte.TabIndex = 5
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
        Me.Label9.TabIndex = 2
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
        Me.btnDesar_i_Sortir.TabIndex = 4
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
        'grpSEPA
        '
        Me.grpSEPA.Controls.Add(Me.btnExportarSepa)
        Me.grpSEPA.Controls.Add(Me.optSepa19_44XML)
        Me.grpSEPA.Controls.Add(Me.optSepa19_14XML)
        Me.grpSEPA.ForeColor = System.Drawing.Color.Navy
        Me.grpSEPA.Location = New System.Drawing.Point(519, 26)
        Me.grpSEPA.Name = "grpSEPA"
        Me.grpSEPA.Size = New System.Drawing.Size(166, 95)
        Me.grpSEPA.TabIndex = 8
        Me.grpSEPA.TabStop = False
        Me.grpSEPA.Text = "Norma"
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
        'optSepa19_44XML
        '
        Me.optSepa19_44XML.AutoSize = True
        Me.optSepa19_44XML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSepa19_44XML.Location = New System.Drawing.Point(18, 40)
        Me.optSepa19_44XML.Name = "optSepa19_44XML"
        Me.optSepa19_44XML.Size = New System.Drawing.Size(134, 17)
        Me.optSepa19_44XML.TabIndex = 1
        Me.optSepa19_44XML.Text = "Sepa19-44 B2B   XML "
        Me.optSepa19_44XML.UseVisualStyleBackColor = True
        '
        'optSepa19_14XML
        '
        Me.optSepa19_14XML.AutoSize = True
        Me.optSepa19_14XML.Checked = True
        Me.optSepa19_14XML.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSepa19_14XML.Location = New System.Drawing.Point(18, 17)
        Me.optSepa19_14XML.Name = "optSepa19_14XML"
        Me.optSepa19_14XML.Size = New System.Drawing.Size(133, 17)
        Me.optSepa19_14XML.TabIndex = 0
        Me.optSepa19_14XML.TabStop = True
        Me.optSepa19_14XML.Text = "Sepa19-14 Core  XML "
        Me.optSepa19_14XML.UseVisualStyleBackColor = True
        '
        'lblPendentDeComptabilitzar
        '
        Me.lblPendentDeComptabilitzar.BackColor = System.Drawing.Color.Yellow
        Me.lblPendentDeComptabilitzar.Enabled = False
        Me.lblPendentDeComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPendentDeComptabilitzar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPendentDeComptabilitzar.Location = New System.Drawing.Point(330, 106)
        Me.lblPendentDeComptabilitzar.Name = "lblPendentDeComptabilitzar"
        Me.lblPendentDeComptabilitzar.Size = New System.Drawing.Size(154, 22)
        Me.lblPendentDeComptabilitzar.TabIndex = 13
        Me.lblPendentDeComptabilitzar.Tag = "Pendent de comptabilitzar{ES}Pendiente de contabilizar"
        Me.lblPendentDeComptabilitzar.Text = "Pendent de comptabilitzar"
        Me.lblPendentDeComptabilitzar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDescomptabilitzar
        '
        Me.btnDescomptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnDescomptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescomptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnDescomptabilitzar.Location = New System.Drawing.Point(514, 131)
        Me.btnDescomptabilitzar.Name = "btnDescomptabilitzar"
        Me.btnDescomptabilitzar.Size = New System.Drawing.Size(93, 40)
        Me.btnDescomptabilitzar.TabIndex = 12
        Me.btnDescomptabilitzar.TabStop = False
        Me.btnDescomptabilitzar.Tag = "Desomptabilitzar la remesa{ES}Descontabilizar la remesa"
        Me.btnDescomptabilitzar.Text = "Desomptabilitzar la remesa"
        Me.btnDescomptabilitzar.UseVisualStyleBackColor = False
        '
        'btnComptabilitzar
        '
        Me.btnComptabilitzar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnComptabilitzar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComptabilitzar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnComptabilitzar.Location = New System.Drawing.Point(324, 131)
        Me.btnComptabilitzar.Name = "btnComptabilitzar"
        Me.btnComptabilitzar.Size = New System.Drawing.Size(89, 40)
        Me.btnComptabilitzar.TabIndex = 11
        Me.btnComptabilitzar.TabStop = False
        Me.btnComptabilitzar.Tag = "Comptabilitzar la remesa{ES}Contabilizar la remesa"
        Me.btnComptabilitzar.Text = "Comptabilitzar la remesa"
        Me.btnComptabilitzar.UseVisualStyleBackColor = False
        '
        'btnEliminarRemesa
        '
        Me.btnEliminarRemesa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminarRemesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminarRemesa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnEliminarRemesa.Location = New System.Drawing.Point(653, 131)
        Me.btnEliminarRemesa.Name = "btnEliminarRemesa"
        Me.btnEliminarRemesa.Size = New System.Drawing.Size(89, 40)
        Me.btnEliminarRemesa.TabIndex = 14
        Me.btnEliminarRemesa.TabStop = False
        Me.btnEliminarRemesa.Tag = ""
        Me.btnEliminarRemesa.Text = "Eliminar la remesa"
        Me.btnEliminarRemesa.UseVisualStyleBackColor = False
        '
        'btnImpagats
        '
        Me.btnImpagats.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnImpagats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpagats.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnImpagats.Location = New System.Drawing.Point(748, 131)
        Me.btnImpagats.Name = "btnImpagats"
        Me.btnImpagats.Size = New System.Drawing.Size(89, 40)
        Me.btnImpagats.TabIndex = 15
        Me.btnImpagats.TabStop = False
        Me.btnImpagats.Tag = "Notificar impagats{ES}Notificar inpagados"
        Me.btnImpagats.Text = "Notificar impagats"
        Me.btnImpagats.UseVisualStyleBackColor = False
        '
        'frmCCRemesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.btnImpagats)
        Me.Controls.Add(Me.btnEliminarRemesa)
        Me.Controls.Add(Me.btnDescomptabilitzar)
        Me.Controls.Add(Me.btnComptabilitzar)
        Me.Controls.Add(Me.lblPendentDeComptabilitzar)
        Me.Controls.Add(Me.grpSEPA)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.lblMonedaActual)
        Me.Controls.Add(Me.txtRemCapImport)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.dtpRemCapData)
        Me.Controls.Add(Me.txtRemCapId)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblNúmero)
        Me.Controls.Add(Me.txtRemCapDescripció)
        Me.Controls.Add(Me.lblDescripcio)
        Me.Controls.Add(Me.grpCaixa)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmCCRemesa"
        Me.Text = "Fitxa de remesa de rebuts domiciliats a la vista."
        Me.grpCaixa.ResumeLayout(False)
        Me.grpCaixa.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpSEPA.ResumeLayout(False)
        Me.grpSEPA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpCaixa As System.Windows.Forms.GroupBox
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaBanc As System.Windows.Forms.Button
    Friend WithEvents txtRemCapBanc As System.Windows.Forms.TextBox
    Friend WithEvents txtRemCapDescripció As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcio As System.Windows.Forms.Label
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents lblRemCapCaixa As System.Windows.Forms.Label
    Friend WithEvents lblxIBAN444210 As System.Windows.Forms.Label
    Friend WithEvents lblMonedaActual As System.Windows.Forms.Label
    Friend WithEvents txtRemCapImport As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents dtpRemCapData As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRemCapId As System.Windows.Forms.TextBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblNúmero As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents btnNouEfecte As System.Windows.Forms.Button
    Friend WithEvents btnEliminarEfecte As System.Windows.Forms.Button
    Friend WithEvents grpSEPA As System.Windows.Forms.GroupBox
    Friend WithEvents btnExportarSepa As System.Windows.Forms.Button
    Friend WithEvents optSepa19_44XML As System.Windows.Forms.RadioButton
    Friend WithEvents optSepa19_14XML As System.Windows.Forms.RadioButton
    Friend WithEvents lblPendentDeComptabilitzar As System.Windows.Forms.Label
    Friend WithEvents btnDescomptabilitzar As System.Windows.Forms.Button
    Friend WithEvents btnComptabilitzar As System.Windows.Forms.Button
    Friend WithEvents btnEliminarRemesa As System.Windows.Forms.Button
    Friend WithEvents btnImpagats As System.Windows.Forms.Button
    Friend WithEvents btnModificarEfecte As System.Windows.Forms.Button
    Friend WithEvents btnCanviVenciment As System.Windows.Forms.Button
    Friend WithEvents btnLlistar As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    Friend WithEvents lblQuants As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
End Class
