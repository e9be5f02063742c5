<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCEfecte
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
    'Puede modificarse usando el Diseñador de formularios.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSerie_Factura_Efecte = New System.Windows.Forms.TextBox
        Me.txtCarImport = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpCarVenciment = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCarId = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFacId = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCarImportDivisa = New System.Windows.Forms.TextBox
        Me.lblImportDivisa = New System.Windows.Forms.Label
        Me.txtFacDivisa = New System.Windows.Forms.TextBox
        Me.grpReclamacions = New System.Windows.Forms.GroupBox
        Me.txtCarReclamPagData = New System.Windows.Forms.TextBox
        Me.txtCarReclamPagNumero = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCarObservacions = New System.Windows.Forms.TextBox
        Me.lblFiltre4 = New System.Windows.Forms.Label
        Me.lblFiltre2 = New System.Windows.Forms.Label
        Me.comboSituació = New System.Windows.Forms.ComboBox
        Me.lblFiltre3 = New System.Windows.Forms.Label
        Me.comboForPag = New System.Windows.Forms.ComboBox
        Me.txtCarObservacions2 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblIbanCalculat = New System.Windows.Forms.Label
        Me.txtCarMandatDataSignatura = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCarMandatReferència = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCarCCBanc = New System.Windows.Forms.TextBox
        Me.txtCarIbanPrefix = New System.Windows.Forms.TextBox
        Me.txtCarBic = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblAgrupatSerieFacturaEfecte = New System.Windows.Forms.Label
        Me.txtCarAgrupatId = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.grpAgrupat = New System.Windows.Forms.GroupBox
        Me.txtCarConcepteDescriptiuRebut = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnDesar_i_Sortir = New System.Windows.Forms.Button
        Me.dtpCarDataSituació = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.grpReclamacions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpAgrupat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Factura . Efecte{ES}Factura . Efecto"
        Me.Label1.Text = "Factura . Efecte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSerie_Factura_Efecte
        '
        Me.txtSerie_Factura_Efecte.Location = New System.Drawing.Point(111, 8)
        Me.txtSerie_Factura_Efecte.Name = "txtSerie_Factura_Efecte"
        Me.txtSerie_Factura_Efecte.ReadOnly = True
        Me.txtSerie_Factura_Efecte.Size = New System.Drawing.Size(136, 20)
        Me.txtSerie_Factura_Efecte.TabIndex = 1
        Me.txtSerie_Factura_Efecte.TabStop = False
        '
        'txtCarImport
        '
        Me.txtCarImport.Location = New System.Drawing.Point(111, 59)
        Me.txtCarImport.Name = "txtCarImport"
        Me.txtCarImport.Size = New System.Drawing.Size(80, 20)
        Me.txtCarImport.TabIndex = 9
        Me.txtCarImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "11"
        Me.Label3.Text = "Import"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpCarVenciment
        '
        Me.dtpCarVenciment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCarVenciment.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCarVenciment.Location = New System.Drawing.Point(111, 33)
        Me.dtpCarVenciment.Name = "dtpCarVenciment"
        Me.dtpCarVenciment.Size = New System.Drawing.Size(101, 20)
        Me.dtpCarVenciment.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Tag = "80"
        Me.Label2.Text = "Venciment"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCarId
        '
        Me.txtCarId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCarId.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.txtCarId.Location = New System.Drawing.Point(561, 6)
        Me.txtCarId.Name = "txtCarId"
        Me.txtCarId.ReadOnly = True
        Me.txtCarId.Size = New System.Drawing.Size(50, 20)
        Me.txtCarId.TabIndex = 3
        Me.txtCarId.TabStop = False
        Me.txtCarId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(509, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 18)
        Me.Label4.TabIndex = 2
        Me.Label4.Tag = ""
        Me.Label4.Text = "CarId"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFacId
        '
        Me.txtFacId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFacId.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.txtFacId.Location = New System.Drawing.Point(661, 6)
        Me.txtFacId.Name = "txtFacId"
        Me.txtFacId.ReadOnly = True
        Me.txtFacId.Size = New System.Drawing.Size(50, 20)
        Me.txtFacId.TabIndex = 5
        Me.txtFacId.TabStop = False
        Me.txtFacId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(617, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Tag = ""
        Me.Label5.Text = "FacId"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCarImportDivisa
        '
        Me.txtCarImportDivisa.Location = New System.Drawing.Point(302, 59)
        Me.txtCarImportDivisa.Name = "txtCarImportDivisa"
        Me.txtCarImportDivisa.Size = New System.Drawing.Size(80, 20)
        Me.txtCarImportDivisa.TabIndex = 11
        Me.txtCarImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImportDivisa
        '
        Me.lblImportDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImportDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblImportDivisa.Location = New System.Drawing.Point(202, 62)
        Me.lblImportDivisa.Name = "lblImportDivisa"
        Me.lblImportDivisa.Size = New System.Drawing.Size(94, 18)
        Me.lblImportDivisa.TabIndex = 10
        Me.lblImportDivisa.Tag = "16"
        Me.lblImportDivisa.Text = "Import Div."
        Me.lblImportDivisa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFacDivisa
        '
        Me.txtFacDivisa.Location = New System.Drawing.Point(388, 59)
        Me.txtFacDivisa.Name = "txtFacDivisa"
        Me.txtFacDivisa.ReadOnly = True
        Me.txtFacDivisa.Size = New System.Drawing.Size(36, 20)
        Me.txtFacDivisa.TabIndex = 12
        Me.txtFacDivisa.TabStop = False
        '
        'grpReclamacions
        '
        Me.grpReclamacions.Controls.Add(Me.txtCarReclamPagData)
        Me.grpReclamacions.Controls.Add(Me.txtCarReclamPagNumero)
        Me.grpReclamacions.Controls.Add(Me.Label7)
        Me.grpReclamacions.Controls.Add(Me.Label6)
        Me.grpReclamacions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReclamacions.ForeColor = System.Drawing.Color.Navy
        Me.grpReclamacions.Location = New System.Drawing.Point(575, 98)
        Me.grpReclamacions.Name = "grpReclamacions"
        Me.grpReclamacions.Size = New System.Drawing.Size(134, 58)
        Me.grpReclamacions.TabIndex = 20
        Me.grpReclamacions.TabStop = False
        Me.grpReclamacions.Tag = "Reclamacions{ES}Reclamaciones"
        Me.grpReclamacions.Text = "Reclamacions"
        '
        'txtCarReclamPagData
        '
        Me.txtCarReclamPagData.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarReclamPagData.Location = New System.Drawing.Point(52, 34)
        Me.txtCarReclamPagData.Name = "txtCarReclamPagData"
        Me.txtCarReclamPagData.Size = New System.Drawing.Size(78, 20)
        Me.txtCarReclamPagData.TabIndex = 3
        Me.txtCarReclamPagData.Text = "12/12/1234"
        Me.txtCarReclamPagData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCarReclamPagNumero
        '
        Me.txtCarReclamPagNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarReclamPagNumero.Location = New System.Drawing.Point(52, 13)
        Me.txtCarReclamPagNumero.Name = "txtCarReclamPagNumero"
        Me.txtCarReclamPagNumero.Size = New System.Drawing.Size(44, 20)
        Me.txtCarReclamPagNumero.TabIndex = 1
        Me.txtCarReclamPagNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(4, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 2
        Me.Label7.Tag = "8"
        Me.Label7.Text = "Data"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(1, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Tag = "7"
        Me.Label6.Text = "Número"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCarObservacions
        '
        Me.txtCarObservacions.Location = New System.Drawing.Point(111, 179)
        Me.txtCarObservacions.MaxLength = 60
        Me.txtCarObservacions.Name = "txtCarObservacions"
        Me.txtCarObservacions.Size = New System.Drawing.Size(313, 20)
        Me.txtCarObservacions.TabIndex = 22
        '
        'lblFiltre4
        '
        Me.lblFiltre4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltre4.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre4.Location = New System.Drawing.Point(12, 179)
        Me.lblFiltre4.Name = "lblFiltre4"
        Me.lblFiltre4.Size = New System.Drawing.Size(93, 18)
        Me.lblFiltre4.TabIndex = 21
        Me.lblFiltre4.Tag = "82"
        Me.lblFiltre4.Text = "Observacions"
        Me.lblFiltre4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFiltre2
        '
        Me.lblFiltre2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltre2.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre2.Location = New System.Drawing.Point(12, 132)
        Me.lblFiltre2.Name = "lblFiltre2"
        Me.lblFiltre2.Size = New System.Drawing.Size(93, 18)
        Me.lblFiltre2.TabIndex = 15
        Me.lblFiltre2.Tag = "83"
        Me.lblFiltre2.Text = "Situació"
        Me.lblFiltre2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboSituació
        '
        Me.comboSituació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSituació.FormattingEnabled = True
        Me.comboSituació.Location = New System.Drawing.Point(111, 132)
        Me.comboSituació.Name = "comboSituació"
        Me.comboSituació.Size = New System.Drawing.Size(203, 22)
        Me.comboSituació.TabIndex = 16
        '
        'lblFiltre3
        '
        Me.lblFiltre3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(12, 106)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(93, 18)
        Me.lblFiltre3.TabIndex = 13
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(111, 106)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(203, 22)
        Me.comboForPag.TabIndex = 14
        '
        'txtCarObservacions2
        '
        Me.txtCarObservacions2.Location = New System.Drawing.Point(111, 199)
        Me.txtCarObservacions2.MaxLength = 60
        Me.txtCarObservacions2.Name = "txtCarObservacions2"
        Me.txtCarObservacions2.Size = New System.Drawing.Size(313, 20)
        Me.txtCarObservacions2.TabIndex = 23
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblIbanCalculat)
        Me.GroupBox1.Controls.Add(Me.txtCarMandatDataSignatura)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtCarMandatReferència)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtCarCCBanc)
        Me.GroupBox1.Controls.Add(Me.txtCarIbanPrefix)
        Me.GroupBox1.Controls.Add(Me.txtCarBic)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(6, 219)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(685, 83)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "Domicili Bancari{ES}Domicilio Bancario"
        Me.GroupBox1.Text = "Domicili Bancari"
        '
        'lblIbanCalculat
        '
        Me.lblIbanCalculat.AutoSize = True
        Me.lblIbanCalculat.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIbanCalculat.ForeColor = System.Drawing.Color.Red
        Me.lblIbanCalculat.Location = New System.Drawing.Point(29, 62)
        Me.lblIbanCalculat.Name = "lblIbanCalculat"
        Me.lblIbanCalculat.Size = New System.Drawing.Size(35, 14)
        Me.lblIbanCalculat.TabIndex = 10
        Me.lblIbanCalculat.Text = "1234"
        Me.lblIbanCalculat.Visible = False
        '
        'txtCarMandatDataSignatura
        '
        Me.txtCarMandatDataSignatura.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarMandatDataSignatura.Location = New System.Drawing.Point(588, 40)
        Me.txtCarMandatDataSignatura.Name = "txtCarMandatDataSignatura"
        Me.txtCarMandatDataSignatura.Size = New System.Drawing.Size(84, 20)
        Me.txtCarMandatDataSignatura.TabIndex = 9
        Me.txtCarMandatDataSignatura.Text = "12/12/1234"
        Me.txtCarMandatDataSignatura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(585, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 18)
        Me.Label13.TabIndex = 8
        Me.Label13.Tag = "Data signatura{ES}Fecha firma"
        Me.Label13.Text = "Data signatura"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCarMandatReferència
        '
        Me.txtCarMandatReferència.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarMandatReferència.Location = New System.Drawing.Point(328, 39)
        Me.txtCarMandatReferència.MaxLength = 35
        Me.txtCarMandatReferència.Name = "txtCarMandatReferència"
        Me.txtCarMandatReferència.Size = New System.Drawing.Size(254, 21)
        Me.txtCarMandatReferència.TabIndex = 7
        Me.txtCarMandatReferència.Tag = ""
        Me.txtCarMandatReferència.Text = "12345678901234567890123456789012345"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(74, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 18)
        Me.Label12.TabIndex = 2
        Me.Label12.Tag = ""
        Me.Label12.Text = "C.C. (20 dig.)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(7, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 19)
        Me.Label11.TabIndex = 0
        Me.Label11.Tag = "Prefix IBAN{ES}Prefijo IBAN"
        Me.Label11.Text = "Prefix IBAN"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCarCCBanc
        '
        Me.txtCarCCBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarCCBanc.Location = New System.Drawing.Point(77, 39)
        Me.txtCarCCBanc.MaxLength = 20
        Me.txtCarCCBanc.Name = "txtCarCCBanc"
        Me.txtCarCCBanc.Size = New System.Drawing.Size(149, 21)
        Me.txtCarCCBanc.TabIndex = 3
        Me.txtCarCCBanc.Text = "12345678901234567890"
        '
        'txtCarIbanPrefix
        '
        Me.txtCarIbanPrefix.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarIbanPrefix.Location = New System.Drawing.Point(29, 39)
        Me.txtCarIbanPrefix.MaxLength = 4
        Me.txtCarIbanPrefix.Name = "txtCarIbanPrefix"
        Me.txtCarIbanPrefix.Size = New System.Drawing.Size(36, 21)
        Me.txtCarIbanPrefix.TabIndex = 1
        Me.txtCarIbanPrefix.Text = "1234"
        '
        'txtCarBic
        '
        Me.txtCarBic.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarBic.Location = New System.Drawing.Point(232, 39)
        Me.txtCarBic.MaxLength = 11
        Me.txtCarBic.Name = "txtCarBic"
        Me.txtCarBic.Size = New System.Drawing.Size(86, 21)
        Me.txtCarBic.TabIndex = 5
        Me.txtCarBic.Text = "12345678901"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(329, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(253, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Tag = "Referència del mandat{ES}Referencia del mandato"
        Me.Label10.Text = "Referència del mandat"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(232, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "BIC"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAgrupatSerieFacturaEfecte
        '
        Me.lblAgrupatSerieFacturaEfecte.AutoSize = True
        Me.lblAgrupatSerieFacturaEfecte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgrupatSerieFacturaEfecte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgrupatSerieFacturaEfecte.Location = New System.Drawing.Point(6, 16)
        Me.lblAgrupatSerieFacturaEfecte.Name = "lblAgrupatSerieFacturaEfecte"
        Me.lblAgrupatSerieFacturaEfecte.Size = New System.Drawing.Size(145, 13)
        Me.lblAgrupatSerieFacturaEfecte.TabIndex = 0
        Me.lblAgrupatSerieFacturaEfecte.Text = "lblAgrupatSerieFacturaEfecte"
        '
        'txtCarAgrupatId
        '
        Me.txtCarAgrupatId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCarAgrupatId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarAgrupatId.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.txtCarAgrupatId.Location = New System.Drawing.Point(181, 13)
        Me.txtCarAgrupatId.Name = "txtCarAgrupatId"
        Me.txtCarAgrupatId.ReadOnly = True
        Me.txtCarAgrupatId.Size = New System.Drawing.Size(50, 20)
        Me.txtCarAgrupatId.TabIndex = 2
        Me.txtCarAgrupatId.TabStop = False
        Me.txtCarAgrupatId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(157, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 18)
        Me.Label9.TabIndex = 1
        Me.Label9.Tag = ""
        Me.Label9.Text = "Id"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpAgrupat
        '
        Me.grpAgrupat.Controls.Add(Me.lblAgrupatSerieFacturaEfecte)
        Me.grpAgrupat.Controls.Add(Me.txtCarAgrupatId)
        Me.grpAgrupat.Controls.Add(Me.Label9)
        Me.grpAgrupat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAgrupat.ForeColor = System.Drawing.Color.Navy
        Me.grpAgrupat.Location = New System.Drawing.Point(325, 117)
        Me.grpAgrupat.Name = "grpAgrupat"
        Me.grpAgrupat.Size = New System.Drawing.Size(237, 39)
        Me.grpAgrupat.TabIndex = 19
        Me.grpAgrupat.TabStop = False
        Me.grpAgrupat.Tag = "Agrupat a{ES}Agrupado en"
        Me.grpAgrupat.Text = "Agrupat a"
        '
        'txtCarConcepteDescriptiuRebut
        '
        Me.txtCarConcepteDescriptiuRebut.Location = New System.Drawing.Point(6, 332)
        Me.txtCarConcepteDescriptiuRebut.MaxLength = 140
        Me.txtCarConcepteDescriptiuRebut.Multiline = True
        Me.txtCarConcepteDescriptiuRebut.Name = "txtCarConcepteDescriptiuRebut"
        Me.txtCarConcepteDescriptiuRebut.Size = New System.Drawing.Size(582, 41)
        Me.txtCarConcepteDescriptiuRebut.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(5, 316)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(145, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Tag = "Concepte descriptiu del rebut{ES}Concepto descriptivo del recibo"
        Me.Label14.Text = "Concepte descriptiu del rebut"
        '
        'btnDesar_i_Sortir
        '
        Me.btnDesar_i_Sortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDesar_i_Sortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnDesar_i_Sortir.Location = New System.Drawing.Point(611, 338)
        Me.btnDesar_i_Sortir.Name = "btnDesar_i_Sortir"
        Me.btnDesar_i_Sortir.Size = New System.Drawing.Size(98, 36)
        Me.btnDesar_i_Sortir.TabIndex = 27
        Me.btnDesar_i_Sortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnDesar_i_Sortir.Text = "Desar i sortir"
        Me.btnDesar_i_Sortir.UseVisualStyleBackColor = False
        '
        'dtpCarDataSituació
        '
        Me.dtpCarDataSituació.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCarDataSituació.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCarDataSituació.Location = New System.Drawing.Point(111, 154)
        Me.dtpCarDataSituació.Name = "dtpCarDataSituació"
        Me.dtpCarDataSituació.Size = New System.Drawing.Size(101, 20)
        Me.dtpCarDataSituació.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(12, 154)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 18)
        Me.Label15.TabIndex = 17
        Me.Label15.Tag = "Data sit.{ES}Fecha sit."
        Me.Label15.Text = "Data sit."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCCEfecte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 386)
        Me.Controls.Add(Me.dtpCarDataSituació)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnDesar_i_Sortir)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtCarConcepteDescriptiuRebut)
        Me.Controls.Add(Me.grpAgrupat)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtCarObservacions2)
        Me.Controls.Add(Me.txtCarObservacions)
        Me.Controls.Add(Me.lblFiltre4)
        Me.Controls.Add(Me.lblFiltre2)
        Me.Controls.Add(Me.comboSituació)
        Me.Controls.Add(Me.lblFiltre3)
        Me.Controls.Add(Me.comboForPag)
        Me.Controls.Add(Me.grpReclamacions)
        Me.Controls.Add(Me.txtFacDivisa)
        Me.Controls.Add(Me.txtCarImportDivisa)
        Me.Controls.Add(Me.lblImportDivisa)
        Me.Controls.Add(Me.txtFacId)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCarId)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpCarVenciment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCarImport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSerie_Factura_Efecte)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(730, 425)
        Me.Name = "frmCCEfecte"
        Me.Tag = "Efecte{ES}Efecto"
        Me.Text = "Efecte "
        Me.grpReclamacions.ResumeLayout(False)
        Me.grpReclamacions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpAgrupat.ResumeLayout(False)
        Me.grpAgrupat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerie_Factura_Efecte As System.Windows.Forms.TextBox
    Friend WithEvents txtCarImport As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpCarVenciment As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCarId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFacId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCarImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDivisa As System.Windows.Forms.Label
    Friend WithEvents txtFacDivisa As System.Windows.Forms.TextBox
    Friend WithEvents grpReclamacions As System.Windows.Forms.GroupBox
    Friend WithEvents txtCarReclamPagData As System.Windows.Forms.TextBox
    Friend WithEvents txtCarReclamPagNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCarObservacions As System.Windows.Forms.TextBox
    Friend WithEvents lblFiltre4 As System.Windows.Forms.Label
    Friend WithEvents lblFiltre2 As System.Windows.Forms.Label
    Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltre3 As System.Windows.Forms.Label
    Friend WithEvents comboForPag As System.Windows.Forms.ComboBox
    Friend WithEvents txtCarObservacions2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAgrupatSerieFacturaEfecte As System.Windows.Forms.Label
    Friend WithEvents txtCarAgrupatId As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grpAgrupat As System.Windows.Forms.GroupBox
    Friend WithEvents txtCarMandatDataSignatura As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCarMandatReferència As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCarCCBanc As System.Windows.Forms.TextBox
    Friend WithEvents txtCarIbanPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtCarBic As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCarConcepteDescriptiuRebut As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnDesar_i_Sortir As System.Windows.Forms.Button
    Friend WithEvents lblIbanCalculat As System.Windows.Forms.Label
    Friend WithEvents dtpCarDataSituació As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
