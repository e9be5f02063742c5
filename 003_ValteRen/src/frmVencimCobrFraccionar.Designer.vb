<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVencimCobrFraccionar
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
        Me.lblEuro = New System.Windows.Forms.Label()
        Me.grpFraccionament = New System.Windows.Forms.GroupBox()
        Me.txtImportDivTot = New System.Windows.Forms.TextBox()
        Me.txtImportTot = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtImportDiv4 = New System.Windows.Forms.TextBox()
        Me.txtImport4 = New System.Windows.Forms.TextBox()
        Me.txtVenciment4 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtImportDiv3 = New System.Windows.Forms.TextBox()
        Me.txtImport3 = New System.Windows.Forms.TextBox()
        Me.txtVenciment3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtImportDiv2 = New System.Windows.Forms.TextBox()
        Me.txtImport2 = New System.Windows.Forms.TextBox()
        Me.txtVenciment2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtImportDiv1 = New System.Windows.Forms.TextBox()
        Me.txtImport1 = New System.Windows.Forms.TextBox()
        Me.txtVenciment1 = New System.Windows.Forms.TextBox()
        Me.lblImportDiv2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblDivisa = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.lblComNif = New System.Windows.Forms.Label()
        Me.lblBanNom = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtVenCobObservacions = New System.Windows.Forms.TextBox()
        Me.txtVenCobDataSituació = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtVenCobSituació = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtVenCobControl = New System.Windows.Forms.TextBox()
        Me.txtVenCobDivisa = New System.Windows.Forms.TextBox()
        Me.lblImportDiv = New System.Windows.Forms.Label()
        Me.txtVenCobImportDivisa = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVenCobImport = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtVenCobBanc = New System.Windows.Forms.TextBox()
        Me.lblBanc = New System.Windows.Forms.Label()
        Me.txtVenCobData = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.txtVenCobClient = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVenCobVenciment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVenCobId = New System.Windows.Forms.TextBox()
        Me.grpFraccionament.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEuro
        '
        Me.lblEuro.AutoSize = True
        Me.lblEuro.ForeColor = System.Drawing.Color.Navy
        Me.lblEuro.Location = New System.Drawing.Point(196, 150)
        Me.lblEuro.Name = "lblEuro"
        Me.lblEuro.Size = New System.Drawing.Size(13, 13)
        Me.lblEuro.TabIndex = 59
        Me.lblEuro.Tag = ""
        Me.lblEuro.Text = "€"
        Me.lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.grpFraccionament.TabIndex = 56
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
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.LightSalmon
        Me.btnCancelar.Location = New System.Drawing.Point(468, 378)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(74, 32)
        Me.btnCancelar.TabIndex = 57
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
        Me.btnAcceptar.TabIndex = 58
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'lblComNif
        '
        Me.lblComNif.AutoSize = True
        Me.lblComNif.ForeColor = System.Drawing.Color.Navy
        Me.lblComNif.Location = New System.Drawing.Point(468, 94)
        Me.lblComNif.Name = "lblComNif"
        Me.lblComNif.Size = New System.Drawing.Size(16, 13)
        Me.lblComNif.TabIndex = 39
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
        Me.lblBanNom.TabIndex = 42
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
        Me.Label10.TabIndex = 54
        Me.Label10.Tag = "82"
        Me.Label10.Text = "Observacions"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVenCobObservacions
        '
        Me.txtVenCobObservacions.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobObservacions.Location = New System.Drawing.Point(11, 267)
        Me.txtVenCobObservacions.MaxLength = 100
        Me.txtVenCobObservacions.Multiline = True
        Me.txtVenCobObservacions.Name = "txtVenCobObservacions"
        Me.txtVenCobObservacions.ReadOnly = True
        Me.txtVenCobObservacions.Size = New System.Drawing.Size(534, 35)
        Me.txtVenCobObservacions.TabIndex = 55
        Me.txtVenCobObservacions.TabStop = False
        Me.txtVenCobObservacions.Tag = ""
        '
        'txtVenCobDataSituació
        '
        Me.txtVenCobDataSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobDataSituació.Location = New System.Drawing.Point(185, 227)
        Me.txtVenCobDataSituació.MaxLength = 10
        Me.txtVenCobDataSituació.Name = "txtVenCobDataSituació"
        Me.txtVenCobDataSituació.ReadOnly = True
        Me.txtVenCobDataSituació.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobDataSituació.TabIndex = 53
        Me.txtVenCobDataSituació.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(131, 230)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 52
        Me.Label9.Tag = "8"
        Me.Label9.Text = "Data"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobSituació
        '
        Me.txtVenCobSituació.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobSituació.Location = New System.Drawing.Point(106, 227)
        Me.txtVenCobSituació.MaxLength = 2
        Me.txtVenCobSituació.Name = "txtVenCobSituació"
        Me.txtVenCobSituació.ReadOnly = True
        Me.txtVenCobSituació.Size = New System.Drawing.Size(21, 21)
        Me.txtVenCobSituació.TabIndex = 51
        Me.txtVenCobSituació.TabStop = False
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(8, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 50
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
        Me.Label7.TabIndex = 48
        Me.Label7.Tag = "70"
        Me.Label7.Text = "Document"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobControl
        '
        Me.txtVenCobControl.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobControl.Location = New System.Drawing.Point(105, 200)
        Me.txtVenCobControl.MaxLength = 60
        Me.txtVenCobControl.Name = "txtVenCobControl"
        Me.txtVenCobControl.ReadOnly = True
        Me.txtVenCobControl.Size = New System.Drawing.Size(134, 21)
        Me.txtVenCobControl.TabIndex = 49
        Me.txtVenCobControl.TabStop = False
        Me.txtVenCobControl.Tag = ""
        '
        'txtVenCobDivisa
        '
        Me.txtVenCobDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobDivisa.Location = New System.Drawing.Point(196, 173)
        Me.txtVenCobDivisa.MaxLength = 3
        Me.txtVenCobDivisa.Name = "txtVenCobDivisa"
        Me.txtVenCobDivisa.ReadOnly = True
        Me.txtVenCobDivisa.Size = New System.Drawing.Size(28, 21)
        Me.txtVenCobDivisa.TabIndex = 47
        '
        'lblImportDiv
        '
        Me.lblImportDiv.ForeColor = System.Drawing.Color.Navy
        Me.lblImportDiv.Location = New System.Drawing.Point(8, 177)
        Me.lblImportDiv.Name = "lblImportDiv"
        Me.lblImportDiv.Size = New System.Drawing.Size(91, 13)
        Me.lblImportDiv.TabIndex = 45
        Me.lblImportDiv.Tag = "16"
        Me.lblImportDiv.Text = "Import Div."
        Me.lblImportDiv.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobImportDivisa
        '
        Me.txtVenCobImportDivisa.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobImportDivisa.Location = New System.Drawing.Point(105, 173)
        Me.txtVenCobImportDivisa.MaxLength = 13
        Me.txtVenCobImportDivisa.Name = "txtVenCobImportDivisa"
        Me.txtVenCobImportDivisa.ReadOnly = True
        Me.txtVenCobImportDivisa.Size = New System.Drawing.Size(85, 21)
        Me.txtVenCobImportDivisa.TabIndex = 46
        Me.txtVenCobImportDivisa.TabStop = False
        Me.txtVenCobImportDivisa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(8, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Tag = "11"
        Me.Label5.Text = "Import"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobImport
        '
        Me.txtVenCobImport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobImport.Location = New System.Drawing.Point(105, 146)
        Me.txtVenCobImport.MaxLength = 13
        Me.txtVenCobImport.Name = "txtVenCobImport"
        Me.txtVenCobImport.ReadOnly = True
        Me.txtVenCobImport.Size = New System.Drawing.Size(85, 21)
        Me.txtVenCobImport.TabIndex = 44
        Me.txtVenCobImport.TabStop = False
        Me.txtVenCobImport.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Tag = "7"
        Me.Label4.Text = "Número"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobBanc
        '
        Me.txtVenCobBanc.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobBanc.Location = New System.Drawing.Point(105, 118)
        Me.txtVenCobBanc.MaxLength = 4
        Me.txtVenCobBanc.Name = "txtVenCobBanc"
        Me.txtVenCobBanc.ReadOnly = True
        Me.txtVenCobBanc.Size = New System.Drawing.Size(34, 21)
        Me.txtVenCobBanc.TabIndex = 41
        Me.txtVenCobBanc.TabStop = False
        '
        'lblBanc
        '
        Me.lblBanc.ForeColor = System.Drawing.Color.Navy
        Me.lblBanc.Location = New System.Drawing.Point(8, 121)
        Me.lblBanc.Name = "lblBanc"
        Me.lblBanc.Size = New System.Drawing.Size(91, 13)
        Me.lblBanc.TabIndex = 40
        Me.lblBanc.Tag = "81"
        Me.lblBanc.Text = "Banc"
        Me.lblBanc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobData
        '
        Me.txtVenCobData.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobData.Location = New System.Drawing.Point(105, 38)
        Me.txtVenCobData.MaxLength = 10
        Me.txtVenCobData.Name = "txtVenCobData"
        Me.txtVenCobData.ReadOnly = True
        Me.txtVenCobData.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobData.TabIndex = 33
        Me.txtVenCobData.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(8, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 32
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
        Me.lblComDescripció.TabIndex = 38
        Me.lblComDescripció.Tag = ""
        Me.lblComDescripció.Text = "---"
        '
        'txtVenCobClient
        '
        Me.txtVenCobClient.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobClient.Location = New System.Drawing.Point(105, 90)
        Me.txtVenCobClient.MaxLength = 9
        Me.txtVenCobClient.Name = "txtVenCobClient"
        Me.txtVenCobClient.ReadOnly = True
        Me.txtVenCobClient.Size = New System.Drawing.Size(70, 21)
        Me.txtVenCobClient.TabIndex = 37
        Me.txtVenCobClient.TabStop = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(8, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Tag = "9"
        Me.Label3.Text = "Compte"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobVenciment
        '
        Me.txtVenCobVenciment.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobVenciment.Location = New System.Drawing.Point(105, 64)
        Me.txtVenCobVenciment.MaxLength = 10
        Me.txtVenCobVenciment.Name = "txtVenCobVenciment"
        Me.txtVenCobVenciment.ReadOnly = True
        Me.txtVenCobVenciment.Size = New System.Drawing.Size(77, 21)
        Me.txtVenCobVenciment.TabIndex = 35
        Me.txtVenCobVenciment.TabStop = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(8, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Tag = "80"
        Me.Label2.Text = "Venciment"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVenCobId
        '
        Me.txtVenCobId.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVenCobId.Location = New System.Drawing.Point(105, 12)
        Me.txtVenCobId.Name = "txtVenCobId"
        Me.txtVenCobId.ReadOnly = True
        Me.txtVenCobId.Size = New System.Drawing.Size(65, 21)
        Me.txtVenCobId.TabIndex = 31
        Me.txtVenCobId.TabStop = False
        Me.txtVenCobId.Text = "0"
        Me.txtVenCobId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmVencimCobrFraccionar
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
        Me.Controls.Add(Me.txtVenCobObservacions)
        Me.Controls.Add(Me.txtVenCobDataSituació)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtVenCobSituació)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtVenCobControl)
        Me.Controls.Add(Me.txtVenCobDivisa)
        Me.Controls.Add(Me.lblImportDiv)
        Me.Controls.Add(Me.txtVenCobImportDivisa)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVenCobImport)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtVenCobBanc)
        Me.Controls.Add(Me.lblBanc)
        Me.Controls.Add(Me.txtVenCobData)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.txtVenCobClient)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtVenCobVenciment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtVenCobId)
        Me.MaximumSize = New System.Drawing.Size(570, 500)
        Me.MinimumSize = New System.Drawing.Size(570, 500)
        Me.Name = "frmVencimCobrFraccionar"
        Me.Text = "frmVencimCobrFraccionar"
        Me.grpFraccionament.ResumeLayout(False)
        Me.grpFraccionament.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEuro As System.Windows.Forms.Label
    Friend WithEvents grpFraccionament As System.Windows.Forms.GroupBox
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
    Friend WithEvents txtImportDiv1 As System.Windows.Forms.TextBox
    Friend WithEvents txtImport1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVenciment1 As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDiv2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblDivisa As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
    Friend WithEvents lblComNif As System.Windows.Forms.Label
    Friend WithEvents lblBanNom As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobObservacions As System.Windows.Forms.TextBox
    Friend WithEvents txtVenCobDataSituació As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobSituació As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobControl As System.Windows.Forms.TextBox
    Friend WithEvents txtVenCobDivisa As System.Windows.Forms.TextBox
    Friend WithEvents lblImportDiv As System.Windows.Forms.Label
    Friend WithEvents txtVenCobImportDivisa As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobImport As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobBanc As System.Windows.Forms.TextBox
    Friend WithEvents lblBanc As System.Windows.Forms.Label
    Friend WithEvents txtVenCobData As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents txtVenCobClient As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobVenciment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtVenCobId As System.Windows.Forms.TextBox
End Class
