<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVencimCobrFitxa
    Inherits System.Windows.Forms.Form

    'Descartar substituciones de formularios para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVencimCobrFitxa))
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
        Me.lblComNif = New System.Windows.Forms.Label()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.btnTriaBanc = New System.Windows.Forms.Button()
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtVenCobObservacions = New System.Windows.Forms.TextBox()
        Me.txtVenCobDataSituació = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtVenCobSituació = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVenCobControl = New System.Windows.Forms.TextBox()
        Me.lblEuro = New System.Windows.Forms.Label()
        Me.txtVenCobDivisa = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVenCobImportDivisa = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVenCobImport = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVenCobBanc = New System.Windows.Forms.TextBox()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.btnCalendarData = New System.Windows.Forms.Button()
        Me.txtVenCobData = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.txtVenCobClient = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCalendarVenciment = New System.Windows.Forms.Button()
        Me.txtVenCobVenciment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVenCobId = New System.Windows.Forms.TextBox()
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.comboForPag = New System.Windows.Forms.ComboBox()
        Me.grpAssentament.SuspendLayout()
        Me.SuspendLayout()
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
        Me.grpAssentament.Location = New System.Drawing.Point(11, 278)
        Me.grpAssentament.Name = "grpAssentament"
        Me.grpAssentament.Size = New System.Drawing.Size(569, 105)
        Me.grpAssentament.TabIndex = 71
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
        'lblComNif
        '
        Me.lblComNif.AutoSize = True
        Me.lblComNif.ForeColor = System.Drawing.Color.Navy
        Me.lblComNif.Location = New System.Drawing.Point(498, 77)
        Me.lblComNif.Name = "lblComNif"
        Me.lblComNif.Size = New System.Drawing.Size(16, 13)
        Me.lblComNif.TabIndex = 70
        Me.lblComNif.Tag = ""
        Me.lblComNif.Text = "---"
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.ForeColor = System.Drawing.Color.Navy
        Me.lblBanNom.Location = New System.Drawing.Point(213, 98)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(16, 13)
        Me.lblBanNom.TabIndex = 54
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "---"
        '
        'btnTriaBanc
        '
        Me.btnTriaBanc.AutoSize = True
        Me.btnTriaBanc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaBanc.Image = CType(resources.GetObject("btnTriaBanc.Image"), System.Drawing.Image)
        Me.btnTriaBanc.Location = New System.Drawing.Point(188, 93)
        Me.btnTriaBanc.Name = "btnTriaBanc"
        Me.btnTriaBanc.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaBanc.TabIndex = 53
        Me.btnTriaBanc.TabStop = False
        Me.btnTriaBanc.UseVisualStyleBackColor = True
        '
        'btnSortir
        '
        Me.btnSortir.BackColor = System.Drawing.Color.YellowGreen
        Me.btnSortir.Location = New System.Drawing.Point(519, 200)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(98, 36)
        Me.btnSortir.TabIndex = 69
        Me.btnSortir.Tag = "Desar i sortir{ES}Guardar y salir"
        Me.btnSortir.Text = "Desar i sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(10, 235)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 67
        Me.Label10.Tag = "82"
        Me.Label10.Text = "Observacions"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenCobObservacions
        '
        Me.txtVenCobObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobObservacions.Location = New System.Drawing.Point(11, 251)
        Me.txtVenCobObservacions.MaxLength = 100
        Me.txtVenCobObservacions.Name = "txtVenCobObservacions"
        Me.txtVenCobObservacions.Size = New System.Drawing.Size(606, 21)
        Me.txtVenCobObservacions.TabIndex = 68
        Me.txtVenCobObservacions.Tag = ""
        '
        'txtVenCobDataSituació
        '
        Me.txtVenCobDataSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobDataSituació.Location = New System.Drawing.Point(188, 210)
        Me.txtVenCobDataSituació.MaxLength = 10
        Me.txtVenCobDataSituació.Name = "txtVenCobDataSituació"
        Me.txtVenCobDataSituació.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobDataSituació.TabIndex = 66
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(134, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 65
        Me.Label9.Tag = "8"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobSituació
        '
        Me.txtVenCobSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobSituació.Location = New System.Drawing.Point(109, 210)
        Me.txtVenCobSituació.MaxLength = 2
        Me.txtVenCobSituació.Name = "txtVenCobSituació"
        Me.txtVenCobSituació.Size = New System.Drawing.Size(21, 21)
        Me.txtVenCobSituació.TabIndex = 64
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(11, 213)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 63
        Me.Label8.Tag = "83"
        Me.Label8.Text = "Situació"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(11, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 61
        Me.Label7.Tag = "70"
        Me.Label7.Text = "Document"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobControl
        '
        Me.txtVenCobControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobControl.Location = New System.Drawing.Point(108, 188)
        Me.txtVenCobControl.MaxLength = 60
        Me.txtVenCobControl.Name = "txtVenCobControl"
        Me.txtVenCobControl.Size = New System.Drawing.Size(134, 21)
        Me.txtVenCobControl.TabIndex = 62
        Me.txtVenCobControl.Tag = ""
        '
        'lblEuro
        '
        Me.lblEuro.AutoSize = True
        Me.lblEuro.ForeColor = System.Drawing.Color.Navy
        Me.lblEuro.Location = New System.Drawing.Point(199, 146)
        Me.lblEuro.Name = "lblEuro"
        Me.lblEuro.Size = New System.Drawing.Size(13, 13)
        Me.lblEuro.TabIndex = 57
        Me.lblEuro.Tag = ""
        Me.lblEuro.Text = "€"
        Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenCobDivisa
        '
        Me.txtVenCobDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobDivisa.Location = New System.Drawing.Point(199, 165)
        Me.txtVenCobDivisa.MaxLength = 3
        Me.txtVenCobDivisa.Name = "txtVenCobDivisa"
        Me.txtVenCobDivisa.Size = New System.Drawing.Size(28, 21)
        Me.txtVenCobDivisa.TabIndex = 60
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(11, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 13)
        Me.Label6.TabIndex = 58
        Me.Label6.Tag = "16"
        Me.Label6.Text = "Import Div."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobImportDivisa
        '
        Me.txtVenCobImportDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobImportDivisa.Location = New System.Drawing.Point(108, 165)
        Me.txtVenCobImportDivisa.MaxLength = 13
        Me.txtVenCobImportDivisa.Name = "txtVenCobImportDivisa"
        Me.txtVenCobImportDivisa.Size = New System.Drawing.Size(85, 21)
        Me.txtVenCobImportDivisa.TabIndex = 59
        Me.txtVenCobImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(11, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 55
        Me.Label5.Tag = "11"
        Me.Label5.Text = "Import"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobImport
        '
        Me.txtVenCobImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobImport.Location = New System.Drawing.Point(108, 142)
        Me.txtVenCobImport.MaxLength = 13
        Me.txtVenCobImport.Name = "txtVenCobImport"
        Me.txtVenCobImport.Size = New System.Drawing.Size(85, 21)
        Me.txtVenCobImport.TabIndex = 56
        Me.txtVenCobImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(11, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Tag = "7"
        Me.Label4.Text = "Número"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobBanc
        '
        Me.txtVenCobBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobBanc.Location = New System.Drawing.Point(108, 95)
        Me.txtVenCobBanc.MaxLength = 4
        Me.txtVenCobBanc.Name = "txtVenCobBanc"
        Me.txtVenCobBanc.Size = New System.Drawing.Size(34, 21)
        Me.txtVenCobBanc.TabIndex = 52
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(11, 98)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(91, 13)
        Me.lblBanc.TabIndex = 51
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendarData
        '
        Me.btnCalendarData.Image = CType(resources.GetObject("btnCalendarData.Image"), System.Drawing.Image)
        Me.btnCalendarData.Location = New System.Drawing.Point(188, 28)
        Me.btnCalendarData.Name = "btnCalendarData"
        Me.btnCalendarData.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarData.TabIndex = 43
        Me.btnCalendarData.TabStop = False
        Me.btnCalendarData.UseVisualStyleBackColor = True
        '
        'txtVenCobData
        '
        Me.txtVenCobData.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobData.Location = New System.Drawing.Point(108, 28)
        Me.txtVenCobData.MaxLength = 10
        Me.txtVenCobData.Name = "txtVenCobData"
        Me.txtVenCobData.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobData.TabIndex = 42
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(11, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblComDescripció.Location = New System.Drawing.Point(213, 76)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(16, 13)
        Me.lblComDescripció.TabIndex = 50
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "---"
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(188, 71)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 49
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'txtVenCobClient
        '
        Me.txtVenCobClient.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobClient.Location = New System.Drawing.Point(108, 73)
        Me.txtVenCobClient.MaxLength = 9
        Me.txtVenCobClient.Name = "txtVenCobClient"
        Me.txtVenCobClient.Size = New System.Drawing.Size(70, 21)
        Me.txtVenCobClient.TabIndex = 48
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(11, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Tag = "9"
        Me.Label3.Text = "Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalendarVenciment
        '
        Me.btnCalendarVenciment.Image = CType(resources.GetObject("btnCalendarVenciment.Image"), System.Drawing.Image)
        Me.btnCalendarVenciment.Location = New System.Drawing.Point(188, 50)
        Me.btnCalendarVenciment.Name = "btnCalendarVenciment"
        Me.btnCalendarVenciment.Size = New System.Drawing.Size(22, 22)
        Me.btnCalendarVenciment.TabIndex = 46
        Me.btnCalendarVenciment.TabStop = False
        Me.btnCalendarVenciment.UseVisualStyleBackColor = True
        '
        'txtVenCobVenciment
        '
        Me.txtVenCobVenciment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobVenciment.Location = New System.Drawing.Point(108, 50)
        Me.txtVenCobVenciment.MaxLength = 10
        Me.txtVenCobVenciment.Name = "txtVenCobVenciment"
        Me.txtVenCobVenciment.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobVenciment.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(11, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Tag = "80"
        Me.Label2.Text = "Venciment"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobId
        '
        Me.txtVenCobId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobId.Location = New System.Drawing.Point(108, 5)
        Me.txtVenCobId.Name = "txtVenCobId"
        Me.txtVenCobId.ReadOnly = True
        Me.txtVenCobId.Size = New System.Drawing.Size(65, 21)
        Me.txtVenCobId.TabIndex = 40
        Me.txtVenCobId.TabStop = False
        Me.txtVenCobId.Text = "0"
        Me.txtVenCobId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(27, 121)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(75, 13)
        Me.lblFiltre3.TabIndex = 72
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(108, 118)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(217, 22)
        Me.comboForPag.TabIndex = 73
        Me.comboForPag.TabStop = False
        '
        'frmVencimCobrFitxa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 391)
        Me.Controls.Add(Me.lblFiltre3)
        Me.Controls.Add(Me.comboForPag)
        Me.Controls.Add(Me.grpAssentament)
        Me.Controls.Add(Me.lblComNif)
        Me.Controls.Add(Me.lblBanNom)
        Me.Controls.Add(Me.btnTriaBanc)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtVenCobObservacions)
        Me.Controls.Add(Me.txtVenCobDataSituació)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVenCobSituació)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtVenCobControl)
        Me.Controls.Add(Me.lblEuro)
        Me.Controls.Add(Me.txtVenCobDivisa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtVenCobImportDivisa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVenCobImport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVenCobBanc)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.btnCalendarData)
        Me.Controls.Add(Me.txtVenCobData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.btnTriaCompte)
        Me.Controls.Add(Me.txtVenCobClient)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCalendarVenciment)
        Me.Controls.Add(Me.txtVenCobVenciment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVenCobId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 430)
        Me.Name = "frmVencimCobrFitxa"
        Me.Text = "Modificació d'un Efecte a Cobrar"
        Me.grpAssentament.ResumeLayout(False)
        Me.grpAssentament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
    Friend WithEvents lblComNif As Label
    Friend WithEvents lblBanNom As Label
    Friend WithEvents btnTriaBanc As Button
    Friend WithEvents btnSortir As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents txtVenCobObservacions As TextBox
    Friend WithEvents txtVenCobDataSituació As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtVenCobSituació As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtVenCobControl As TextBox
    Friend WithEvents lblEuro As Label
    Friend WithEvents txtVenCobDivisa As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtVenCobImportDivisa As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtVenCobImport As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtVenCobBanc As TextBox
    Friend WithEvents lblBanc As Label
    Friend WithEvents btnCalendarData As Button
    Friend WithEvents txtVenCobData As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblComDescripció As Label
    Friend WithEvents btnTriaCompte As Button
    Friend WithEvents txtVenCobClient As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnCalendarVenciment As Button
    Friend WithEvents txtVenCobVenciment As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtVenCobId As TextBox
    Friend WithEvents lblFiltre3 As Label
    Friend WithEvents comboForPag As ComboBox
End Class
