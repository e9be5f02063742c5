<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimPagaFraccionar
    Inherits System.Windows.Forms.Form

    'Se usa para limpiar la lista de componentes.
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
        Me.lblComNif = New System.Windows.Forms.Label
        Me.lblBanNom = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtVenPagObservacions = New System.Windows.Forms.TextBox
        Me.txtVenPagDataSituació = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtVenPagSituació = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtVenPagControl = New System.Windows.Forms.TextBox
        Me.lblDivisa = New System.Windows.Forms.Label
        Me.txtVenPagDivisa = New System.Windows.Forms.TextBox
        Me.lblImportDiv = New System.Windows.Forms.Label
        Me.txtVenPagImportDivisa = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtVenPagImport = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtVenPagBanc = New System.Windows.Forms.TextBox
        Me.lblBanc = New System.Windows.Forms.Label
        Me.txtVenPagData = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblComDescripció = New System.Windows.Forms.Label
        Me.txtVenPagProveidor = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVenPagVenciment = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtVenPagId = New System.Windows.Forms.TextBox
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnAcceptar = New System.Windows.Forms.Button
        Me.grpFraccionament = New System.Windows.Forms.GroupBox
        Me.txtImportDivTot = New System.Windows.Forms.TextBox
        Me.txtImportTot = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtImportDiv4 = New System.Windows.Forms.TextBox
        Me.txtImport4 = New System.Windows.Forms.TextBox
        Me.txtVenciment4 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtImportDiv3 = New System.Windows.Forms.TextBox
        Me.txtImport3 = New System.Windows.Forms.TextBox
        Me.txtVenciment3 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtImportDiv2 = New System.Windows.Forms.TextBox
        Me.txtImport2 = New System.Windows.Forms.TextBox
        Me.txtVenciment2 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtImportDiv1 = New System.Windows.Forms.TextBox
        Me.txtImport1 = New System.Windows.Forms.TextBox
        Me.txtVenciment1 = New System.Windows.Forms.TextBox
        Me.lblImportDiv2 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblEuro = New System.Windows.Forms.Label
        Me.grpFraccionament.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblComNif
        '
        Me.lblComNif.AutoSize = True
        Me.lblComNif.ForeColor = System.Drawing.Color.Navy
        Me.lblComNif.Location = New System.Drawing.Point(468, 94)
        Me.lblComNif.Name = "lblComNif"
        Me.lblComNif.Size = New System.Drawing.Size(16, 13)
        Me.lblComNif.TabIndex = 9
        Me.lblComNif.Tag = ""
        Me.lblComNif.Text = "---"
        '
        'lblBanNom
        '
        Me.lblBanNom.AutoSize = True
        Me.lblBanNom.ForeColor = System.Drawing.Color.Navy
        Me.lblBanNom.Location = New System.Drawing.Point(183, 121)
        Me.lblBanNom.Name = "lblBanNom"
        Me.lblBanNom.Size = New System.Drawing.Size(16, 13)
        Me.lblBanNom.TabIndex = 12
        Me.lblBanNom.Tag = ""
        Me.lblBanNom.Text = "---"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(8, 251)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Tag = "82"
        Me.Label10.Text = "Observacions"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenPagObservacions
        '
        Me.txtVenPagObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagObservacions.Location = New System.Drawing.Point(11, 267)
        Me.txtVenPagObservacions.MaxLength = 100
        Me.txtVenPagObservacions.Multiline = True
        Me.txtVenPagObservacions.Name = "txtVenPagObservacions"
        Me.txtVenPagObservacions.ReadOnly = True
        Me.txtVenPagObservacions.Size = New System.Drawing.Size(534, 35)
        Me.txtVenPagObservacions.TabIndex = 25
        Me.txtVenPagObservacions.TabStop = False
        Me.txtVenPagObservacions.Tag = ""
        '
        'txtVenPagDataSituació
        '
        Me.txtVenPagDataSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagDataSituació.Location = New System.Drawing.Point(185, 227)
        Me.txtVenPagDataSituació.MaxLength = 10
        Me.txtVenPagDataSituació.Name = "txtVenPagDataSituació"
        Me.txtVenPagDataSituació.ReadOnly = True
        Me.txtVenPagDataSituació.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagDataSituació.TabIndex = 23
        Me.txtVenPagDataSituació.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(131, 230)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Tag = "8"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagSituació
        '
        Me.txtVenPagSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagSituació.Location = New System.Drawing.Point(106, 227)
        Me.txtVenPagSituació.MaxLength = 2
        Me.txtVenPagSituació.Name = "txtVenPagSituació"
        Me.txtVenPagSituació.ReadOnly = True
        Me.txtVenPagSituació.Size = New System.Drawing.Size(21, 21)
        Me.txtVenPagSituació.TabIndex = 21
        Me.txtVenPagSituació.TabStop = False
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(8, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Tag = "83"
        Me.Label8.Text = "Situació"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(8, 204)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Tag = "70"
        Me.Label7.Text = "Document"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagControl
        '
        Me.txtVenPagControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagControl.Location = New System.Drawing.Point(105, 200)
        Me.txtVenPagControl.MaxLength = 60
        Me.txtVenPagControl.Name = "txtVenPagControl"
        Me.txtVenPagControl.ReadOnly = True
        Me.txtVenPagControl.Size = New System.Drawing.Size(134, 21)
        Me.txtVenPagControl.TabIndex = 19
        Me.txtVenPagControl.TabStop = False
        Me.txtVenPagControl.Tag = ""
        '
        'lblDivisa
        '
        Me.lblDivisa.ForeColor = System.Drawing.Color.Navy
        Me.lblDivisa.Location = New System.Drawing.Point(294, 18)
        Me.lblDivisa.Name = "lblDivisa"
        Me.lblDivisa.Size = New System.Drawing.Size(32, 13)
        Me.lblDivisa.TabIndex = 4
        Me.lblDivisa.Tag = ""
        Me.lblDivisa.Text = "€"
        Me.lblDivisa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenPagDivisa
        '
        Me.txtVenPagDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagDivisa.Location = New System.Drawing.Point(196, 173)
        Me.txtVenPagDivisa.MaxLength = 3
        Me.txtVenPagDivisa.Name = "txtVenPagDivisa"
        Me.txtVenPagDivisa.ReadOnly = True
        Me.txtVenPagDivisa.Size = New System.Drawing.Size(28, 21)
        Me.txtVenPagDivisa.TabIndex = 17
        '
        'lblImportDiv
        '
        Me.lblImportDiv.ForeColor = System.Drawing.Color.Navy
        Me.lblImportDiv.Location = New System.Drawing.Point(8, 177)
        Me.lblImportDiv.Name = "lblImportDiv"
        Me.lblImportDiv.Size = New System.Drawing.Size(91, 13)
        Me.lblImportDiv.TabIndex = 15
        Me.lblImportDiv.Tag = "16"
        Me.lblImportDiv.Text = "Import Div."
        Me.lblImportDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagImportDivisa
        '
        Me.txtVenPagImportDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagImportDivisa.Location = New System.Drawing.Point(105, 173)
        Me.txtVenPagImportDivisa.MaxLength = 13
        Me.txtVenPagImportDivisa.Name = "txtVenPagImportDivisa"
        Me.txtVenPagImportDivisa.ReadOnly = True
        Me.txtVenPagImportDivisa.Size = New System.Drawing.Size(85, 21)
        Me.txtVenPagImportDivisa.TabIndex = 16
        Me.txtVenPagImportDivisa.TabStop = False
        Me.txtVenPagImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Tag = "11"
        Me.Label5.Text = "Import"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagImport
        '
        Me.txtVenPagImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagImport.Location = New System.Drawing.Point(105, 146)
        Me.txtVenPagImport.MaxLength = 13
        Me.txtVenPagImport.Name = "txtVenPagImport"
        Me.txtVenPagImport.ReadOnly = True
        Me.txtVenPagImport.Size = New System.Drawing.Size(85, 21)
        Me.txtVenPagImport.TabIndex = 14
        Me.txtVenPagImport.TabStop = False
        Me.txtVenPagImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = "7"
        Me.Label4.Text = "Número"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagBanc
        '
        Me.txtVenPagBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagBanc.Location = New System.Drawing.Point(105, 118)
        Me.txtVenPagBanc.MaxLength = 4
        Me.txtVenPagBanc.Name = "txtVenPagBanc"
        Me.txtVenPagBanc.ReadOnly = True
        Me.txtVenPagBanc.Size = New System.Drawing.Size(34, 21)
        Me.txtVenPagBanc.TabIndex = 11
        Me.txtVenPagBanc.TabStop = False
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(8, 121)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(91, 13)
        Me.lblBanc.TabIndex = 10
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagData
        '
        Me.txtVenPagData.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagData.Location = New System.Drawing.Point(105, 38)
        Me.txtVenPagData.MaxLength = 10
        Me.txtVenPagData.Name = "txtVenPagData"
        Me.txtVenPagData.ReadOnly = True
        Me.txtVenPagData.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagData.TabIndex = 3
        Me.txtVenPagData.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(8, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Tag = "8"
        Me.Label1.Text = "Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblComDescripció.Location = New System.Drawing.Point(183, 93)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(16, 13)
        Me.lblComDescripció.TabIndex = 8
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "---"
        '
        'txtVenPagProveidor
        '
        Me.txtVenPagProveidor.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagProveidor.Location = New System.Drawing.Point(105, 90)
        Me.txtVenPagProveidor.MaxLength = 9
        Me.txtVenPagProveidor.Name = "txtVenPagProveidor"
        Me.txtVenPagProveidor.ReadOnly = True
        Me.txtVenPagProveidor.Size = New System.Drawing.Size(70, 21)
        Me.txtVenPagProveidor.TabIndex = 7
        Me.txtVenPagProveidor.TabStop = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(8, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Tag = "9"
        Me.Label3.Text = "Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagVenciment
        '
        Me.txtVenPagVenciment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagVenciment.Location = New System.Drawing.Point(105, 64)
        Me.txtVenPagVenciment.MaxLength = 10
        Me.txtVenPagVenciment.Name = "txtVenPagVenciment"
        Me.txtVenPagVenciment.ReadOnly = True
        Me.txtVenPagVenciment.Size = New System.Drawing.Size(77, 21)
        Me.txtVenPagVenciment.TabIndex = 5
        Me.txtVenPagVenciment.TabStop = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(8, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Tag = "80"
        Me.Label2.Text = "Venciment"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenPagId
        '
        Me.txtVenPagId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenPagId.Location = New System.Drawing.Point(105, 12)
        Me.txtVenPagId.Name = "txtVenPagId"
        Me.txtVenPagId.ReadOnly = True
        Me.txtVenPagId.Size = New System.Drawing.Size(65, 21)
        Me.txtVenPagId.TabIndex = 1
        Me.txtVenPagId.TabStop = False
        Me.txtVenPagId.Text = "0"
        Me.txtVenPagId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.LightSalmon
        Me.btnCancelar.Location = New System.Drawing.Point(468, 378)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(74, 32)
        Me.btnCancelar.TabIndex = 27
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.LightGreen
        Me.btnAcceptar.Location = New System.Drawing.Point(468, 410)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(74, 32)
        Me.btnAcceptar.TabIndex = 28
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'grpFraccionament
        '
        Me.grpFraccionament.Controls.Add(Me.txtImportDivTot)
        Me.grpFraccionament.Controls.Add(Me.txtImportTot)
        Me.grpFraccionament.Controls.Add(Me.Label18)
        Me.grpFraccionament.Controls.Add(Me.txtImportDiv4)
        Me.grpFraccionament.Controls.Add(Me.txtImport4)
        Me.grpFraccionament.Controls.Add(Me.txtVenciment4)
        Me.grpFraccionament.Controls.Add(Me.Label17)
        Me.grpFraccionament.Controls.Add(Me.txtImportDiv3)
        Me.grpFraccionament.Controls.Add(Me.txtImport3)
        Me.grpFraccionament.Controls.Add(Me.txtVenciment3)
        Me.grpFraccionament.Controls.Add(Me.Label16)
        Me.grpFraccionament.Controls.Add(Me.txtImportDiv2)
        Me.grpFraccionament.Controls.Add(Me.txtImport2)
        Me.grpFraccionament.Controls.Add(Me.txtVenciment2)
        Me.grpFraccionament.Controls.Add(Me.Label15)
        Me.grpFraccionament.Controls.Add(Me.txtImportDiv1)
        Me.grpFraccionament.Controls.Add(Me.txtImport1)
        Me.grpFraccionament.Controls.Add(Me.txtVenciment1)
        Me.grpFraccionament.Controls.Add(Me.lblImportDiv2)
        Me.grpFraccionament.Controls.Add(Me.Label13)
        Me.grpFraccionament.Controls.Add(Me.Label12)
        Me.grpFraccionament.Controls.Add(Me.Label11)
        Me.grpFraccionament.Controls.Add(Me.lblDivisa)
        Me.grpFraccionament.ForeColor = System.Drawing.Color.Navy
        Me.grpFraccionament.Location = New System.Drawing.Point(11, 307)
        Me.grpFraccionament.Name = "grpFraccionament"
        Me.grpFraccionament.Size = New System.Drawing.Size(335, 153)
        Me.grpFraccionament.TabIndex = 26
        Me.grpFraccionament.TabStop = False
        Me.grpFraccionament.Tag = "2090.001"
        Me.grpFraccionament.Text = "Fraccionament"
        '
        'txtImportDivTot
        '
        Me.txtImportDivTot.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportDivTot.Location = New System.Drawing.Point(203, 126)
        Me.txtImportDivTot.MaxLength = 13
        Me.txtImportDivTot.Name = "txtImportDivTot"
        Me.txtImportDivTot.ReadOnly = True
        Me.txtImportDivTot.Size = New System.Drawing.Size(85, 21)
        Me.txtImportDivTot.TabIndex = 22
        Me.txtImportDivTot.TabStop = False
        Me.txtImportDivTot.Text = "0.00"
        Me.txtImportDivTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImportTot
        '
        Me.txtImportTot.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportTot.Location = New System.Drawing.Point(112, 126)
        Me.txtImportTot.MaxLength = 13
        Me.txtImportTot.Name = "txtImportTot"
        Me.txtImportTot.ReadOnly = True
        Me.txtImportTot.Size = New System.Drawing.Size(85, 21)
        Me.txtImportTot.TabIndex = 21
        Me.txtImportTot.TabStop = False
        Me.txtImportTot.Text = "0.00"
        Me.txtImportTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(6, 107)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 13)
        Me.Label18.TabIndex = 17
        Me.Label18.Tag = ""
        Me.Label18.Text = "4 :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImportDiv4
        '
        Me.txtImportDiv4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportDiv4.Location = New System.Drawing.Point(203, 103)
        Me.txtImportDiv4.MaxLength = 13
        Me.txtImportDiv4.Name = "txtImportDiv4"
        Me.txtImportDiv4.Size = New System.Drawing.Size(85, 21)
        Me.txtImportDiv4.TabIndex = 20
        Me.txtImportDiv4.Text = "0.00"
        Me.txtImportDiv4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImport4
        '
        Me.txtImport4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport4.Location = New System.Drawing.Point(112, 103)
        Me.txtImport4.MaxLength = 13
        Me.txtImport4.Name = "txtImport4"
        Me.txtImport4.Size = New System.Drawing.Size(85, 21)
        Me.txtImport4.TabIndex = 19
        Me.txtImport4.Text = "0.00"
        Me.txtImport4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVenciment4
        '
        Me.txtVenciment4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenciment4.Location = New System.Drawing.Point(29, 103)
        Me.txtVenciment4.MaxLength = 10
        Me.txtVenciment4.Name = "txtVenciment4"
        Me.txtVenciment4.Size = New System.Drawing.Size(77, 21)
        Me.txtVenciment4.TabIndex = 18
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(6, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Tag = ""
        Me.Label17.Text = "3 :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImportDiv3
        '
        Me.txtImportDiv3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportDiv3.Location = New System.Drawing.Point(203, 80)
        Me.txtImportDiv3.MaxLength = 13
        Me.txtImportDiv3.Name = "txtImportDiv3"
        Me.txtImportDiv3.Size = New System.Drawing.Size(85, 21)
        Me.txtImportDiv3.TabIndex = 16
        Me.txtImportDiv3.Text = "0.00"
        Me.txtImportDiv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImport3
        '
        Me.txtImport3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport3.Location = New System.Drawing.Point(112, 80)
        Me.txtImport3.MaxLength = 13
        Me.txtImport3.Name = "txtImport3"
        Me.txtImport3.Size = New System.Drawing.Size(85, 21)
        Me.txtImport3.TabIndex = 15
        Me.txtImport3.Text = "0.00"
        Me.txtImport3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVenciment3
        '
        Me.txtVenciment3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenciment3.Location = New System.Drawing.Point(29, 80)
        Me.txtVenciment3.MaxLength = 10
        Me.txtVenciment3.Name = "txtVenciment3"
        Me.txtVenciment3.Size = New System.Drawing.Size(77, 21)
        Me.txtVenciment3.TabIndex = 14
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(6, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Tag = ""
        Me.Label16.Text = "2 :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImportDiv2
        '
        Me.txtImportDiv2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportDiv2.Location = New System.Drawing.Point(203, 57)
        Me.txtImportDiv2.MaxLength = 13
        Me.txtImportDiv2.Name = "txtImportDiv2"
        Me.txtImportDiv2.Size = New System.Drawing.Size(85, 21)
        Me.txtImportDiv2.TabIndex = 12
        Me.txtImportDiv2.Text = "0.00"
        Me.txtImportDiv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImport2
        '
        Me.txtImport2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport2.Location = New System.Drawing.Point(112, 57)
        Me.txtImport2.MaxLength = 13
        Me.txtImport2.Name = "txtImport2"
        Me.txtImport2.Size = New System.Drawing.Size(85, 21)
        Me.txtImport2.TabIndex = 11
        Me.txtImport2.Text = "0.00"
        Me.txtImport2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVenciment2
        '
        Me.txtVenciment2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenciment2.Location = New System.Drawing.Point(29, 56)
        Me.txtVenciment2.MaxLength = 10
        Me.txtVenciment2.Name = "txtVenciment2"
        Me.txtVenciment2.Size = New System.Drawing.Size(77, 21)
        Me.txtVenciment2.TabIndex = 10
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(6, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Tag = ""
        Me.Label15.Text = "1 :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtImportDiv1
        '
        Me.txtImportDiv1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImportDiv1.Location = New System.Drawing.Point(203, 34)
        Me.txtImportDiv1.MaxLength = 13
        Me.txtImportDiv1.Name = "txtImportDiv1"
        Me.txtImportDiv1.Size = New System.Drawing.Size(85, 21)
        Me.txtImportDiv1.TabIndex = 8
        Me.txtImportDiv1.Text = "0.00"
        Me.txtImportDiv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtImport1
        '
        Me.txtImport1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImport1.Location = New System.Drawing.Point(112, 34)
        Me.txtImport1.MaxLength = 13
        Me.txtImport1.Name = "txtImport1"
        Me.txtImport1.Size = New System.Drawing.Size(85, 21)
        Me.txtImport1.TabIndex = 7
        Me.txtImport1.Text = "0.00"
        Me.txtImport1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVenciment1
        '
        Me.txtVenciment1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenciment1.Location = New System.Drawing.Point(29, 34)
        Me.txtVenciment1.MaxLength = 10
        Me.txtVenciment1.Name = "txtVenciment1"
        Me.txtVenciment1.Size = New System.Drawing.Size(77, 21)
        Me.txtVenciment1.TabIndex = 6
        '
        'lblImportDiv2
        '
        Me.lblImportDiv2.ForeColor = System.Drawing.Color.Navy
        Me.lblImportDiv2.Location = New System.Drawing.Point(203, 18)
        Me.lblImportDiv2.Name = "lblImportDiv2"
        Me.lblImportDiv2.Size = New System.Drawing.Size(85, 13)
        Me.lblImportDiv2.TabIndex = 3
        Me.lblImportDiv2.Tag = "16"
        Me.lblImportDiv2.Text = "Import Div."
        Me.lblImportDiv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(183, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Tag = ""
        Me.Label13.Text = "€"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(111, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Tag = "11"
        Me.Label12.Text = "Import"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(29, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Tag = "80"
        Me.Label11.Text = "Venciment"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEuro
        '
        Me.lblEuro.AutoSize = True
        Me.lblEuro.ForeColor = System.Drawing.Color.Navy
        Me.lblEuro.Location = New System.Drawing.Point(196, 150)
        Me.lblEuro.Name = "lblEuro"
        Me.lblEuro.Size = New System.Drawing.Size(13, 13)
        Me.lblEuro.TabIndex = 29
        Me.lblEuro.Tag = ""
        Me.lblEuro.Text = "€"
        Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmVencimPagaFraccionar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 461)
        Me.Controls.Add(Me.lblEuro)
        Me.Controls.Add(Me.grpFraccionament)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.lblComNif)
        Me.Controls.Add(Me.lblBanNom)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtVenPagObservacions)
        Me.Controls.Add(Me.txtVenPagDataSituació)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVenPagSituació)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtVenPagControl)
        Me.Controls.Add(Me.txtVenPagDivisa)
        Me.Controls.Add(Me.lblImportDiv)
        Me.Controls.Add(Me.txtVenPagImportDivisa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVenPagImport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVenPagBanc)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.txtVenPagData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.txtVenPagProveidor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtVenPagVenciment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVenPagId)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(570, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(570, 500)
        Me.Name = "frmVencimPagaFraccionar"
        Me.Tag = "2090"
        Me.Text = "Fraccionar un efecte"
        Me.grpFraccionament.ResumeLayout(False)
        Me.grpFraccionament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblComNif As System.Windows.Forms.Label
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagObservacions As System.Windows.Forms.TextBox
    Friend WithEvents txtVenPagDataSituació As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagSituació As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagControl As System.Windows.Forms.TextBox
    Friend WithEvents lblDivisa As System.Windows.Forms.Label
    Friend WithEvents txtVenPagDivisa As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDiv As System.Windows.Forms.Label
    Friend WithEvents txtVenPagImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagImport As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagBanc As System.Windows.Forms.TextBox
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents txtVenPagData As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents txtVenPagProveidor As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagVenciment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtVenPagId As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents grpFraccionament As System.Windows.Forms.GroupBox
    Friend WithEvents txtImportDiv1 As System.Windows.Forms.TextBox
    Friend WithEvents txtImport1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVenciment1 As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDiv2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtImportDivTot As System.Windows.Forms.TextBox
    Friend WithEvents txtImportTot As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtImportDiv4 As System.Windows.Forms.TextBox
    Friend WithEvents txtImport4 As System.Windows.Forms.TextBox
    Friend WithEvents txtVenciment4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtImportDiv3 As System.Windows.Forms.TextBox
    Friend WithEvents txtImport3 As System.Windows.Forms.TextBox
    Friend WithEvents txtVenciment3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtImportDiv2 As System.Windows.Forms.TextBox
    Friend WithEvents txtImport2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVenciment2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblEuro As System.Windows.Forms.Label
End Class
