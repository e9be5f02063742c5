<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimPagaEntr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimPagaEntr))
        Me.grpInicial = New System.Windows.Forms.GroupBox()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtVenPagObservacions = New System.Windows.Forms.TextBox()
        Me.txtVenPagBanc = New System.Windows.Forms.TextBox()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.txtDies = New System.Windows.Forms.TextBox()
        Me.lblDies = New System.Windows.Forms.Label()
        Me.dtpData1rVenciment = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQuants = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.grpVenciments = New System.Windows.Forms.GroupBox()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnNou = New System.Windows.Forms.Button()
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.comboForPag = New System.Windows.Forms.ComboBox()
        Me.grpInicial.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVenciments.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpInicial
        '
        Me.grpInicial.Controls.Add(Me.lblFiltre3)
        Me.grpInicial.Controls.Add(Me.comboForPag)
        Me.grpInicial.Controls.Add(Me.btnGenerar)
        Me.grpInicial.Controls.Add(Me.lblBanNom)
        Me.grpInicial.Controls.Add(Me.btnTriaBanc)
        Me.grpInicial.Controls.Add(Me.Label10)
        Me.grpInicial.Controls.Add(Me.txtVenPagObservacions)
        Me.grpInicial.Controls.Add(Me.txtVenPagBanc)
        Me.grpInicial.Controls.Add(Me.lblBanc)
        Me.grpInicial.Controls.Add(Me.txtDies)
        Me.grpInicial.Controls.Add(Me.lblDies)
        Me.grpInicial.Controls.Add(Me.dtpData1rVenciment)
        Me.grpInicial.Controls.Add(Me.Label2)
        Me.grpInicial.Controls.Add(Me.txtQuants)
        Me.grpInicial.Controls.Add(Me.Label1)
        Me.grpInicial.Location = New System.Drawing.Point(4, 3)
        Me.grpInicial.Name = "grpInicial"
        Me.grpInicial.Size = New System.Drawing.Size(776, 142)
        Me.grpInicial.TabIndex = 0
        Me.grpInicial.TabStop = False
        '
        'btnGenerar
        '
        Me.btnGenerar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGenerar.BackColor = System.Drawing.Color.LightGreen
        Me.btnGenerar.Location = New System.Drawing.Point(661, 64)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(108, 35)
        Me.btnGenerar.TabIndex = 12
        Me.btnGenerar.Tag = "Generar venciments{ES}Generar vencimientos"
        Me.btnGenerar.Text = "Generar venciments"
        Me.btnGenerar.UseVisualStyleBackColor = False
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.ForeColor = System.Drawing.Color.Navy
        Me.lblBanNom.Location = New System.Drawing.Point(256, 68)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(16, 13)
        Me.lblBanNom.TabIndex = 9
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "---"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(231, 63)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 8
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(52, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Tag = "82"
        Me.Label10.Text = "Observacions :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtVenPagObservacions
        '
        Me.txtVenPagObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagObservacions.Location = New System.Drawing.Point(192, 116)
        Me.txtVenPagObservacions.MaxLength = 100
        Me.txtVenPagObservacions.Name = "txtVenPagObservacions"
        Me.txtVenPagObservacions.Size = New System.Drawing.Size(578, 21)
        Me.txtVenPagObservacions.TabIndex = 11
        Me.txtVenPagObservacions.Tag = ""
        '
        'txtVenPagBanc
        '
        Me.txtVenPagBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagBanc.Location = New System.Drawing.Point(191, 63)
        Me.txtVenPagBanc.MaxLength = 4
        Me.txtVenPagBanc.Name = "txtVenPagBanc"
        Me.txtVenPagBanc.Size = New System.Drawing.Size(34, 21)
        Me.txtVenPagBanc.TabIndex = 7
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(94, 66)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(91, 13)
        Me.lblBanc.TabIndex = 6
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc :"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDies
        '
        Me.txtDies.Location = New System.Drawing.Point(478, 40)
        Me.txtDies.MaxLength = 2
        Me.txtDies.Name = "txtDies"
        Me.txtDies.Size = New System.Drawing.Size(26, 20)
        Me.txtDies.TabIndex = 5
        '
        'lblDies
        '
        Me.lblDies.ForeColor = System.Drawing.Color.Navy
        Me.lblDies.Location = New System.Drawing.Point(288, 40)
        Me.lblDies.Name = "lblDies"
        Me.lblDies.Size = New System.Drawing.Size(184, 13)
        Me.lblDies.TabIndex = 4
        Me.lblDies.Tag = "1930.003"
        Me.lblDies.Text = "Dies entre venciments :"
        Me.lblDies.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpData1rVenciment
        '
        Me.dtpData1rVenciment.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData1rVenciment.Location = New System.Drawing.Point(192, 37)
        Me.dtpData1rVenciment.Name = "dtpData1rVenciment"
        Me.dtpData1rVenciment.Size = New System.Drawing.Size(90, 20)
        Me.dtpData1rVenciment.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Tag = "1930.002"
        Me.Label2.Text = "Data del 1r venciment :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQuants
        '
        Me.txtQuants.Location = New System.Drawing.Point(192, 10)
        Me.txtQuants.MaxLength = 2
        Me.txtQuants.Name = "txtQuants"
        Me.txtQuants.Size = New System.Drawing.Size(26, 20)
        Me.txtQuants.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(2, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "1930.001"
        Me.Label1.Text = "Nombre d'efectes a generar :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(661, 157)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(108, 52)
        Me.btnDesar_i_Sortir.TabIndex = 2
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(6, 19)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(764, 132)
        Me.dgv1.TabIndex = 1
        '
        'grpVenciments
        '
        Me.grpVenciments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpVenciments.Controls.Add(Me.dgv1)
        Me.grpVenciments.Controls.Add(Me.btnEliminar)
        Me.grpVenciments.Controls.Add(Me.btnDesar_i_Sortir)
        Me.grpVenciments.Controls.Add(Me.btnNou)
        Me.grpVenciments.Location = New System.Drawing.Point(4, 144)
        Me.grpVenciments.Name = "grpVenciments"
        Me.grpVenciments.Size = New System.Drawing.Size(776, 215)
        Me.grpVenciments.TabIndex = 1
        Me.grpVenciments.TabStop = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEliminar.Location = New System.Drawing.Point(84, 157)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(74, 40)
        Me.btnEliminar.TabIndex = 4
        Me.btnEliminar.Tag = ""
        Me.btnEliminar.Text = "&Eliminar"
        Me.btnEliminar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnNou
        '
        Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNou.BackColor = System.Drawing.Color.White
        Me.btnNou.Image = CType(resources.GetObject("btnNou.Image"), System.Drawing.Image)
        Me.btnNou.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNou.Location = New System.Drawing.Point(6, 157)
        Me.btnNou.Name = "btnNou"
        Me.btnNou.Size = New System.Drawing.Size(74, 40)
        Me.btnNou.TabIndex = 3
        Me.btnNou.Tag = "4.011"
        Me.btnNou.Text = "&Nou"
        Me.btnNou.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNou.UseVisualStyleBackColor = False
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(111, 92)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(75, 13)
        Me.lblFiltre3.TabIndex = 42
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(192, 89)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(217, 22)
        Me.comboForPag.TabIndex = 43
        Me.comboForPag.TabStop = False
        '
        'frmVencimPagaEntr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 361)
        Me.Controls.Add(Me.grpVenciments)
        Me.Controls.Add(Me.grpInicial)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "frmVencimPagaEntr"
        Me.Tag = "2030"
        Me.Text = "Entrada de nous Efectes a Pagar"
        Me.grpInicial.ResumeLayout(False)
        Me.grpInicial.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVenciments.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpInicial As System.Windows.Forms.GroupBox
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnNou As System.Windows.Forms.Button
    Friend WithEvents txtQuants As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDies As System.Windows.Forms.TextBox
    Friend WithEvents lblDies As System.Windows.Forms.Label
    Friend WithEvents dtpData1rVenciment As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents btnTriaBanc As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagObservacions As System.Windows.Forms.TextBox
    Friend WithEvents txtVenPagBanc As System.Windows.Forms.TextBox
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents grpVenciments As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents lblFiltre3 As System.Windows.Forms.Label
    Friend WithEvents comboForPag As System.Windows.Forms.ComboBox
End Class
