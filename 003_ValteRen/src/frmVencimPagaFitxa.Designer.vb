<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVencimPagaFitxa
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimPagaFitxa))
        Me.txtVenPagId = New System.Windows.Forms.TextBox()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.txtVenPagProveidor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVenPagVenciment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVenPagData = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.txtVenPagBanc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVenPagImport = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVenPagImportDivisa = New System.Windows.Forms.TextBox()
        Me.txtVenPagDivisa = New System.Windows.Forms.TextBox()
        Me.lblEuro = New System.Windows.Forms.Label()
        Me.txtVenPagSituació = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVenPagDataSituació = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtVenPagObservacions = New System.Windows.Forms.TextBox()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.lblComNif = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.btnCalendarData = New System.Windows.Forms.Button()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.btnCalendarVenciment = New System.Windows.Forms.Button()
        Me.grpAssentament = New System.Windows.Forms.GroupBox()
        Me.btnAssentament = New System.Windows.Forms.Button()
        Me.txtAsdIdDet = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAsdControl = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtAsdImport = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAsdDescripció = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAsdCompte = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAscDiari = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAscNúmero = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAscData = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtVenPagControl = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtRefDocument = New System.Windows.Forms.TextBox()
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.comboForPag = New System.Windows.Forms.ComboBox()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtVenPagId
        '
        Me.txtVenPagId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagId.Location = New System.Drawing.Point(109, 5)
        Me.txtVenPagId.Name = "txtVenPagId"
        Me.txtVenPagId.ReadOnly = True
        Me.txtVenPagId.Size = New System.Drawing.Size(65, 21)
        Me.txtVenPagId.TabIndex = 1
        Me.txtVenPagId.TabStop = False
        Me.txtVenPagId.Text = "0"
        Me.txtVenPagId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblComDescripció.Location = New System.Drawing.Point(214, 76)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(16, 13)
        Me.lblComDescripció.TabIndex = 11
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "---"
        '
        'txtVenPagProveidor
        '
        Me.txtVenPagProveidor.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagProveidor.Location = New System.Drawing.Point(109, 73)
        Me.txtVenPagProveidor.MaxLength = 9
        Me.txtVenPagProveidor.Name = "txtVenPagProveidor"
        Me.txtVenPagProveidor.Size = New System.Drawing.Size(70, 21)
        Me.txtVenPagProveidor.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(12, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Tag = "9"
        Me.Label3.Text = "Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagVenciment
        '
        Me.txtVenPagVenciment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagVenciment.Location = New System.Drawing.Point(109, 50)
        Me.txtVenPagVenciment.MaxLength = 10
        Me.txtVenPagVenciment.Name = "txtVenPagVenciment"
        Me.txtVenPagVenciment.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagVenciment.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Tag = "80"
        Me.Label2.Text = "Venciment"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagData
        '
        Me.txtVenPagData.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagData.Location = New System.Drawing.Point(109, 28)
        Me.txtVenPagData.MaxLength = 10
        Me.txtVenPagData.Name = "txtVenPagData"
        Me.txtVenPagData.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagData.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(12, 98)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(91, 13)
        Me.lblBanc.TabIndex = 12
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagBanc
        '
        Me.txtVenPagBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagBanc.Location = New System.Drawing.Point(109, 95)
        Me.txtVenPagBanc.MaxLength = 4
        Me.txtVenPagBanc.Name = "txtVenPagBanc"
        Me.txtVenPagBanc.Size = New System.Drawing.Size(34, 21)
        Me.txtVenPagBanc.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "7"
        Me.Label4.Text = "Número"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(12, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Tag = "11"
        Me.Label5.Text = "Import"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagImport
        '
        Me.txtVenPagImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagImport.Location = New System.Drawing.Point(109, 143)
        Me.txtVenPagImport.MaxLength = 13
        Me.txtVenPagImport.Name = "txtVenPagImport"
        Me.txtVenPagImport.Size = New System.Drawing.Size(85, 21)
        Me.txtVenPagImport.TabIndex = 17
        Me.txtVenPagImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Tag = "16"
        Me.Label6.Text = "Import Div."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagImportDivisa
        '
        Me.txtVenPagImportDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagImportDivisa.Location = New System.Drawing.Point(109, 166)
        Me.txtVenPagImportDivisa.MaxLength = 13
        Me.txtVenPagImportDivisa.Name = "txtVenPagImportDivisa"
        Me.txtVenPagImportDivisa.Size = New System.Drawing.Size(85, 21)
        Me.txtVenPagImportDivisa.TabIndex = 20
        Me.txtVenPagImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVenPagDivisa
        '
        Me.txtVenPagDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagDivisa.Location = New System.Drawing.Point(200, 166)
        Me.txtVenPagDivisa.MaxLength = 3
        Me.txtVenPagDivisa.Name = "txtVenPagDivisa"
        Me.txtVenPagDivisa.Size = New System.Drawing.Size(28, 21)
        Me.txtVenPagDivisa.TabIndex = 21
        '
        'lblEuro
        '
        Me.lblEuro.AutoSize = True
        Me.lblEuro.ForeColor = System.Drawing.Color.Navy
        Me.lblEuro.Location = New System.Drawing.Point(200, 147)
        Me.lblEuro.Name = "lblEuro"
        Me.lblEuro.Size = New System.Drawing.Size(13, 13)
        Me.lblEuro.TabIndex = 18
        Me.lblEuro.Tag = ""
        Me.lblEuro.Text = "€"
        Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenPagSituació
        '
        Me.txtVenPagSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagSituació.Location = New System.Drawing.Point(110, 211)
        Me.txtVenPagSituació.MaxLength = 2
        Me.txtVenPagSituació.Name = "txtVenPagSituació"
        Me.txtVenPagSituació.Size = New System.Drawing.Size(21, 21)
        Me.txtVenPagSituació.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(12, 214)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Tag = "83"
        Me.Label8.Text = "Situació"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagDataSituació
        '
        Me.txtVenPagDataSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagDataSituació.Location = New System.Drawing.Point(189, 211)
        Me.txtVenPagDataSituació.MaxLength = 10
        Me.txtVenPagDataSituació.Name = "txtVenPagDataSituació"
        Me.txtVenPagDataSituació.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagDataSituació.TabIndex = 27
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(135, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Tag = "8"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(14, 273)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Tag = "82"
        Me.Label10.Text = "Observacions"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenPagObservacions
        '
        Me.txtVenPagObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagObservacions.Location = New System.Drawing.Point(15, 289)
        Me.txtVenPagObservacions.MaxLength = 100
        Me.txtVenPagObservacions.Name = "txtVenPagObservacions"
        Me.txtVenPagObservacions.Size = New System.Drawing.Size(606, 21)
        Me.txtVenPagObservacions.TabIndex = 29
        Me.txtVenPagObservacions.Tag = ""
        '
        'btnSortir
        '
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(523, 247)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 30
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.ForeColor = System.Drawing.Color.Navy
        Me.lblBanNom.Location = New System.Drawing.Point(214, 98)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(16, 13)
        Me.lblBanNom.TabIndex = 15
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "---"
        '
        'lblComNif
        '
        Me.lblComNif.AutoSize = True
        Me.lblComNif.ForeColor = System.Drawing.Color.Navy
        Me.lblComNif.Location = New System.Drawing.Point(499, 77)
        Me.lblComNif.Name = "lblComNif"
        Me.lblComNif.Size = New System.Drawing.Size(16, 13)
        Me.lblComNif.TabIndex = 31
        Me.lblComNif.Tag = ""
        Me.lblComNif.Text = "---"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(189, 93)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 14
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'btnCalendarData
        '
        Me.btnCalendarData.Image = CType(resources.GetObject("btnCalendarData.Image"), System.Drawing.Image)
        Me.btnCalendarData.Location = New System.Drawing.Point(189, 28)
        Me.btnCalendarData.Name = "btnCalendarData"
        Me.btnCalendarData.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarData.TabIndex = 4
        Me.btnCalendarData.TabStop = False
        Me.btnCalendarData.UseVisualStyleBackColor = True
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(189, 71)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 10
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'btnCalendarVenciment
        '
        Me.btnCalendarVenciment.Image = CType(resources.GetObject("btnCalendarVenciment.Image"), System.Drawing.Image)
        Me.btnCalendarVenciment.Location = New System.Drawing.Point(189, 50)
        Me.btnCalendarVenciment.Name = "btnCalendarVenciment"
        Me.btnCalendarVenciment.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarVenciment.TabIndex = 7
        Me.btnCalendarVenciment.TabStop = False
        Me.btnCalendarVenciment.UseVisualStyleBackColor = True
        '
        'grpAssentament
        '
        Me.grpAssentament.Controls.Add(Me.btnAssentament)
        Me.grpAssentament.Controls.Add(Me.txtAsdIdDet)
        Me.grpAssentament.Controls.Add(Me.Label24)
        Me.grpAssentament.Controls.Add(Me.txtAsdControl)
        Me.grpAssentament.Controls.Add(Me.Label22)
        Me.grpAssentament.Controls.Add(Me.txtAsdImport)
        Me.grpAssentament.Controls.Add(Me.Label21)
        Me.grpAssentament.Controls.Add(Me.txtAsdDescripció)
        Me.grpAssentament.Controls.Add(Me.Label20)
        Me.grpAssentament.Controls.Add(Me.txtAsdCompte)
        Me.grpAssentament.Controls.Add(Me.Label19)
        Me.grpAssentament.Controls.Add(Me.txtAscDiari)
        Me.grpAssentament.Controls.Add(Me.Label18)
        Me.grpAssentament.Controls.Add(Me.txtAscNúmero)
        Me.grpAssentament.Controls.Add(Me.Label17)
        Me.grpAssentament.Controls.Add(Me.txtAscData)
        Me.grpAssentament.Controls.Add(Me.Label11)
        Me.grpAssentament.Location = New System.Drawing.Point(15, 316)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(569, 105)
        Me.grpAssentament.TabIndex = 38
        Me.grpAssentament.TabStop = False
        Me.grpAssentament.Tag = "18.002"
        Me.grpAssentament.Text = "Assentament"
        '
        'btnAssentament
        '
        Me.btnAssentament.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAssentament.Location = New System.Drawing.Point(115, 61)
        Me.btnAssentament.Name = "btnAssentament"
        Me.btnAssentament.Size = New System.Drawing.Size(130, 26)
        Me.btnAssentament.TabIndex = 31
        Me.btnAssentament.Tag = "3500.001"
        Me.btnAssentament.Text = "Consultar assentament"
        Me.btnAssentament.UseVisualStyleBackColor = False
        '
        'txtAsdIdDet
        '
        Me.txtAsdIdDet.Location = New System.Drawing.Point(27, 67)
        Me.txtAsdIdDet.MaxLength = 10
        Me.txtAsdIdDet.Name = "txtAsdIdDet"
        Me.txtAsdIdDet.ReadOnly = True
        Me.txtAsdIdDet.Size = New System.Drawing.Size(54, 20)
        Me.txtAsdIdDet.TabIndex = 15
        Me.txtAsdIdDet.TabStop = False
        Me.txtAsdIdDet.Tag = "RO"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(2, 70)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 13)
        Me.Label24.TabIndex = 14
        Me.Label24.Tag = ""
        Me.Label24.Text = "Id"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdControl
        '
        Me.txtAsdControl.Location = New System.Drawing.Point(364, 72)
        Me.txtAsdControl.MaxLength = 60
        Me.txtAsdControl.Name = "txtAsdControl"
        Me.txtAsdControl.ReadOnly = True
        Me.txtAsdControl.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdControl.TabIndex = 11
        Me.txtAsdControl.TabStop = False
        Me.txtAsdControl.Tag = "RO"
        Me.txtAsdControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(363, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Tag = "17"
        Me.Label22.Text = "Control"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdImport
        '
        Me.txtAsdImport.Location = New System.Drawing.Point(458, 72)
        Me.txtAsdImport.MaxLength = 13
        Me.txtAsdImport.Name = "txtAsdImport"
        Me.txtAsdImport.ReadOnly = True
        Me.txtAsdImport.Size = New System.Drawing.Size(88, 20)
        Me.txtAsdImport.TabIndex = 13
        Me.txtAsdImport.TabStop = False
        Me.txtAsdImport.Tag = "RO"
        Me.txtAsdImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(457, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(89, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Tag = "11"
        Me.Label21.Text = "Import"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAsdDescripció
        '
        Me.txtAsdDescripció.Location = New System.Drawing.Point(273, 35)
        Me.txtAsdDescripció.MaxLength = 40
        Me.txtAsdDescripció.Name = "txtAsdDescripció"
        Me.txtAsdDescripció.ReadOnly = True
        Me.txtAsdDescripció.Size = New System.Drawing.Size(273, 20)
        Me.txtAsdDescripció.TabIndex = 9
        Me.txtAsdDescripció.TabStop = False
        Me.txtAsdDescripció.Tag = "RO"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(276, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 13)
        Me.Label20.TabIndex = 8
        Me.Label20.Tag = "10"
        Me.Label20.Text = "Descripció"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAsdCompte
        '
        Me.txtAsdCompte.Location = New System.Drawing.Point(201, 35)
        Me.txtAsdCompte.MaxLength = 9
        Me.txtAsdCompte.Name = "txtAsdCompte"
        Me.txtAsdCompte.ReadOnly = True
        Me.txtAsdCompte.Size = New System.Drawing.Size(66, 20)
        Me.txtAsdCompte.TabIndex = 7
        Me.txtAsdCompte.TabStop = False
        Me.txtAsdCompte.Tag = "RO"
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(201, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Tag = "9"
        Me.Label19.Text = "Compte"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscDiari
        '
        Me.txtAscDiari.Location = New System.Drawing.Point(5, 35)
        Me.txtAscDiari.MaxLength = 10
        Me.txtAscDiari.Name = "txtAscDiari"
        Me.txtAscDiari.ReadOnly = True
        Me.txtAscDiari.Size = New System.Drawing.Size(38, 20)
        Me.txtAscDiari.TabIndex = 1
        Me.txtAscDiari.TabStop = False
        Me.txtAscDiari.Tag = "RO"
        Me.txtAscDiari.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(5, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Tag = "51"
        Me.Label18.Text = "Diari"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAscNúmero
        '
        Me.txtAscNúmero.Location = New System.Drawing.Point(49, 35)
        Me.txtAscNúmero.MaxLength = 10
        Me.txtAscNúmero.Name = "txtAscNúmero"
        Me.txtAscNúmero.ReadOnly = True
        Me.txtAscNúmero.Size = New System.Drawing.Size(70, 20)
        Me.txtAscNúmero.TabIndex = 3
        Me.txtAscNúmero.TabStop = False
        Me.txtAscNúmero.Tag = "RO"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(46, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Tag = "7"
        Me.Label17.Text = "Número"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAscData
        '
        Me.txtAscData.Location = New System.Drawing.Point(125, 35)
        Me.txtAscData.MaxLength = 10
        Me.txtAscData.Name = "txtAscData"
        Me.txtAscData.ReadOnly = True
        Me.txtAscData.Size = New System.Drawing.Size(70, 20)
        Me.txtAscData.TabIndex = 5
        Me.txtAscData.TabStop = False
        Me.txtAscData.Tag = "RO"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(122, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Tag = "8"
        Me.Label11.Text = "Data"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtVenPagControl
        '
        Me.txtVenPagControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagControl.Location = New System.Drawing.Point(109, 189)
        Me.txtVenPagControl.MaxLength = 60
        Me.txtVenPagControl.Name = "txtVenPagControl"
        Me.txtVenPagControl.Size = New System.Drawing.Size(134, 21)
        Me.txtVenPagControl.TabIndex = 23
        Me.txtVenPagControl.Tag = ""
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(12, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Tag = "70"
        Me.Label7.Text = "Document"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(12, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(91, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Tag = "Ref.Document{ES}Ref.Documento"
        Me.Label12.Text = "Ref.Document"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRefDocument
        '
        Me.txtRefDocument.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefDocument.Location = New System.Drawing.Point(109, 234)
        Me.txtRefDocument.MaxLength = 60
        Me.txtRefDocument.Name = "txtRefDocument"
        Me.txtRefDocument.Size = New System.Drawing.Size(134, 21)
        Me.txtRefDocument.TabIndex = 28
        Me.txtRefDocument.Tag = ""
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(28, 121)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(75, 13)
        Me.lblFiltre3.TabIndex = 40
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(109, 118)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(217, 22)
        Me.comboForPag.TabIndex = 41
        Me.comboForPag.TabStop = False
        '
        'frmVencimPagaFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 431)
        Me.Controls.Add(Me.lblFiltre3)
        Me.Controls.Add(Me.comboForPag)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtRefDocument)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.lblComNif)
        Me.Controls.Add(Me.lblBanNom)
        Me.Controls.Add(Me.btnTriaBanc)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtVenPagObservacions)
        Me.Controls.Add(Me.txtVenPagDataSituació)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVenPagSituació)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtVenPagControl)
        Me.Controls.Add(Me.lblEuro)
        Me.Controls.Add(Me.txtVenPagDivisa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtVenPagImportDivisa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVenPagImport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVenPagBanc)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.btnCalendarData)
        Me.Controls.Add(Me.txtVenPagData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtVenPagProveidor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCalendarVenciment)
        Me.Controls.Add(Me.txtVenPagVenciment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVenPagId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 470)
        Me.Name = "frmVencimPagaFitxa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "2020"
        Me.Text = "Modificació d'un Efecte a Pagar"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtVenPagId As TextBox
    Friend WithEvents lblComDescripció As Label
    Friend WithEvents btnTriaCompte As Button
    Friend WithEvents txtVenPagProveidor As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnCalendarVenciment As Button
    Friend WithEvents txtVenPagVenciment As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCalendarData As Button
    Friend WithEvents txtVenPagData As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblBanc As Label
    Friend WithEvents txtVenPagBanc As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtVenPagImport As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtVenPagImportDivisa As TextBox
    Friend WithEvents txtVenPagDivisa As TextBox
    Friend WithEvents lblEuro As Label
    Friend WithEvents txtVenPagSituació As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtVenPagDataSituació As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtVenPagObservacions As TextBox
    Friend WithEvents btnSortir As Button
    Friend WithEvents lblBanNom As Label
    Friend WithEvents btnTriaBanc As Button
    Friend WithEvents lblComNif As Label
    Friend WithEvents grpAssentament As GroupBox
    Friend WithEvents btnAssentament As Button
    Friend WithEvents txtAsdIdDet As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtAsdControl As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtAsdImport As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtAsdDescripció As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtAsdCompte As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtAscDiari As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtAscNúmero As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtAscData As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtVenPagControl As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtRefDocument As TextBox
    Friend WithEvents lblFiltre3 As Label
    Friend WithEvents comboForPag As ComboBox
End Class
