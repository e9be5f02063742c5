<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssentamentsEliminar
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
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.txtNúmeroA = New System.Windows.Forms.TextBox()
        Me.lblNúmeroLíniaA = New System.Windows.Forms.Label()
        Me.lblNúmeroLíniaZ = New System.Windows.Forms.Label()
        Me.txtNúmeroZ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripBarraProgrés = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProcésEnCurs = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        Me.PanelResum = New System.Windows.Forms.Panel()
        Me.lblAfectatsAm = New System.Windows.Forms.Label()
        Me.lblAfectatsY = New System.Windows.Forms.Label()
        Me.lblAfectatsX = New System.Windows.Forms.Label()
        Me.lblAfectatsW = New System.Windows.Forms.Label()
        Me.lblAfectatsV = New System.Windows.Forms.Label()
        Me.lblAfectatsD = New System.Windows.Forms.Label()
        Me.lblAfectatsI = New System.Windows.Forms.Label()
        Me.lblAfectatsS = New System.Windows.Forms.Label()
        Me.lblAfectatsR = New System.Windows.Forms.Label()
        Me.lblAfectatsL = New System.Windows.Forms.Label()
        Me.lblAfectatsA = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAtencióNoEsborrats = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelResum.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(8, 15)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(119, 16)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Tag = "41,001"
        Me.lbl1.Text = "Primer del bloc"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNúmeroA
        '
        Me.txtNúmeroA.Location = New System.Drawing.Point(133, 13)
        Me.txtNúmeroA.Name = "txtNúmeroA"
        Me.txtNúmeroA.Size = New System.Drawing.Size(67, 20)
        Me.txtNúmeroA.TabIndex = 1
        '
        'lblNúmeroLíniaA
        '
        Me.lblNúmeroLíniaA.AutoSize = True
        Me.lblNúmeroLíniaA.Location = New System.Drawing.Point(206, 17)
        Me.lblNúmeroLíniaA.Name = "lblNúmeroLíniaA"
        Me.lblNúmeroLíniaA.Size = New System.Drawing.Size(48, 13)
        Me.lblNúmeroLíniaA.TabIndex = 2
        Me.lblNúmeroLíniaA.Text = "9999/01"
        '
        'lblNúmeroLíniaZ
        '
        Me.lblNúmeroLíniaZ.AutoSize = True
        Me.lblNúmeroLíniaZ.Location = New System.Drawing.Point(206, 38)
        Me.lblNúmeroLíniaZ.Name = "lblNúmeroLíniaZ"
        Me.lblNúmeroLíniaZ.Size = New System.Drawing.Size(48, 13)
        Me.lblNúmeroLíniaZ.TabIndex = 5
        Me.lblNúmeroLíniaZ.Text = "9999/01"
        '
        'txtNúmeroZ
        '
        Me.txtNúmeroZ.Location = New System.Drawing.Point(133, 34)
        Me.txtNúmeroZ.Name = "txtNúmeroZ"
        Me.txtNúmeroZ.Size = New System.Drawing.Size(67, 20)
        Me.txtNúmeroZ.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Tag = "41,002"
        Me.Label2.Text = "Últim del bloc"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBarraProgrés, Me.ToolStripProcésEnCurs})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 389)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(384, 22)
        Me.StatusStrip1.TabIndex = 15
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
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(214, 58)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 26)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(296, 58)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 26)
        Me.btnAcceptar.TabIndex = 6
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'PanelResum
        '
        Me.PanelResum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelResum.Controls.Add(Me.lblAfectatsAm)
        Me.PanelResum.Controls.Add(Me.lblAfectatsY)
        Me.PanelResum.Controls.Add(Me.lblAfectatsX)
        Me.PanelResum.Controls.Add(Me.lblAfectatsW)
        Me.PanelResum.Controls.Add(Me.lblAfectatsV)
        Me.PanelResum.Controls.Add(Me.lblAfectatsD)
        Me.PanelResum.Controls.Add(Me.lblAfectatsI)
        Me.PanelResum.Controls.Add(Me.lblAfectatsS)
        Me.PanelResum.Controls.Add(Me.lblAfectatsR)
        Me.PanelResum.Controls.Add(Me.lblAfectatsL)
        Me.PanelResum.Controls.Add(Me.lblAfectatsA)
        Me.PanelResum.Controls.Add(Me.Label16)
        Me.PanelResum.Controls.Add(Me.Label15)
        Me.PanelResum.Controls.Add(Me.GroupBox1)
        Me.PanelResum.Controls.Add(Me.lblAtencióNoEsborrats)
        Me.PanelResum.Controls.Add(Me.Label13)
        Me.PanelResum.Controls.Add(Me.Label14)
        Me.PanelResum.Controls.Add(Me.Label9)
        Me.PanelResum.Controls.Add(Me.Label10)
        Me.PanelResum.Controls.Add(Me.Label11)
        Me.PanelResum.Controls.Add(Me.Label6)
        Me.PanelResum.Controls.Add(Me.Label7)
        Me.PanelResum.Controls.Add(Me.Label8)
        Me.PanelResum.Controls.Add(Me.Label5)
        Me.PanelResum.Controls.Add(Me.Label4)
        Me.PanelResum.Controls.Add(Me.Label3)
        Me.PanelResum.Controls.Add(Me.Label1)
        Me.PanelResum.Location = New System.Drawing.Point(0, 90)
        Me.PanelResum.Name = "PanelResum"
        Me.PanelResum.Size = New System.Drawing.Size(381, 297)
        Me.PanelResum.TabIndex = 8
        '
        'lblAfectatsAm
        '
        Me.lblAfectatsAm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsAm.Location = New System.Drawing.Point(239, 190)
        Me.lblAfectatsAm.Name = "lblAfectatsAm"
        Me.lblAfectatsAm.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsAm.TabIndex = 26
        Me.lblAfectatsAm.Text = "lblAfectatsAm"
        Me.lblAfectatsAm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsY
        '
        Me.lblAfectatsY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsY.Location = New System.Drawing.Point(239, 174)
        Me.lblAfectatsY.Name = "lblAfectatsY"
        Me.lblAfectatsY.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsY.TabIndex = 25
        Me.lblAfectatsY.Text = "lblAfectatsY"
        Me.lblAfectatsY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsX
        '
        Me.lblAfectatsX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsX.Location = New System.Drawing.Point(239, 158)
        Me.lblAfectatsX.Name = "lblAfectatsX"
        Me.lblAfectatsX.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsX.TabIndex = 24
        Me.lblAfectatsX.Text = "lblAfectatsX"
        Me.lblAfectatsX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsW
        '
        Me.lblAfectatsW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsW.Location = New System.Drawing.Point(239, 142)
        Me.lblAfectatsW.Name = "lblAfectatsW"
        Me.lblAfectatsW.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsW.TabIndex = 23
        Me.lblAfectatsW.Text = "lblAfectatsW"
        Me.lblAfectatsW.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsV
        '
        Me.lblAfectatsV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsV.Location = New System.Drawing.Point(239, 126)
        Me.lblAfectatsV.Name = "lblAfectatsV"
        Me.lblAfectatsV.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsV.TabIndex = 22
        Me.lblAfectatsV.Text = "lblAfectatsV"
        Me.lblAfectatsV.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsD
        '
        Me.lblAfectatsD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsD.Location = New System.Drawing.Point(239, 110)
        Me.lblAfectatsD.Name = "lblAfectatsD"
        Me.lblAfectatsD.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsD.TabIndex = 21
        Me.lblAfectatsD.Text = "lblAfectatsD"
        Me.lblAfectatsD.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsI
        '
        Me.lblAfectatsI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsI.Location = New System.Drawing.Point(239, 94)
        Me.lblAfectatsI.Name = "lblAfectatsI"
        Me.lblAfectatsI.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsI.TabIndex = 20
        Me.lblAfectatsI.Text = "lblAfectatsI"
        Me.lblAfectatsI.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsS
        '
        Me.lblAfectatsS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsS.Location = New System.Drawing.Point(239, 78)
        Me.lblAfectatsS.Name = "lblAfectatsS"
        Me.lblAfectatsS.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsS.TabIndex = 19
        Me.lblAfectatsS.Text = "lblAfectatsS"
        Me.lblAfectatsS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsR
        '
        Me.lblAfectatsR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsR.Location = New System.Drawing.Point(239, 62)
        Me.lblAfectatsR.Name = "lblAfectatsR"
        Me.lblAfectatsR.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsR.TabIndex = 18
        Me.lblAfectatsR.Text = "lblAfectatsR"
        Me.lblAfectatsR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsL
        '
        Me.lblAfectatsL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsL.Location = New System.Drawing.Point(239, 46)
        Me.lblAfectatsL.Name = "lblAfectatsL"
        Me.lblAfectatsL.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsL.TabIndex = 17
        Me.lblAfectatsL.Text = "lblAfectatsL"
        Me.lblAfectatsL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfectatsA
        '
        Me.lblAfectatsA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfectatsA.Location = New System.Drawing.Point(239, 30)
        Me.lblAfectatsA.Name = "lblAfectatsA"
        Me.lblAfectatsA.Size = New System.Drawing.Size(61, 13)
        Me.lblAfectatsA.TabIndex = 16
        Me.lblAfectatsA.Text = "lblAfectatsA"
        Me.lblAfectatsA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(4, 268)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(368, 15)
        Me.Label16.TabIndex = 15
        Me.Label16.Tag = "1310.022"
        Me.Label16.Text = "per alliberar l'espai esborrat i optimitzar l'aplicació."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(3, 253)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(368, 15)
        Me.Label15.TabIndex = 14
        Me.Label15.Tag = "1310.021"
        Me.Label15.Text = "Penseu a executar el procés de compactació"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(6, 237)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 8)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'lblAtencióNoEsborrats
        '
        Me.lblAtencióNoEsborrats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtencióNoEsborrats.ForeColor = System.Drawing.Color.Red
        Me.lblAtencióNoEsborrats.Location = New System.Drawing.Point(3, 216)
        Me.lblAtencióNoEsborrats.Name = "lblAtencióNoEsborrats"
        Me.lblAtencióNoEsborrats.Size = New System.Drawing.Size(287, 16)
        Me.lblAtencióNoEsborrats.TabIndex = 12
        Me.lblAtencióNoEsborrats.Tag = "1310.017"
        Me.lblAtencióNoEsborrats.Text = "ATENCIÓ: Reg. afectats i NO esborrats !!!"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 190)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(230, 16)
        Me.Label13.TabIndex = 11
        Me.Label13.Tag = "6600.001"
        Me.Label13.Text = "Amortitzacions"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 174)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 16)
        Me.Label14.TabIndex = 10
        Me.Label14.Tag = "1310.032"
        Me.Label14.Text = "Reg.Iva suportat pendent de meritar"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Tag = "1310.031"
        Me.Label9.Text = "Reg.Iva repercutit pendent de meritar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(230, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Tag = "1310.019"
        Me.Label10.Text = "Efectes a pagar"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(230, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Tag = "1310.018"
        Me.Label11.Text = "Efectes a cobrar"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Tag = "1310.041"
        Me.Label6.Text = "Registres de donacions (mod. 182)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(230, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Tag = "1310.016"
        Me.Label7.Text = "Registres de retencions IRPF"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(230, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Tag = "1310.015"
        Me.Label8.Text = "Registres d'Iva suportat"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Tag = "1310.014"
        Me.Label5.Text = "Registres d'Iva repercutit"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Tag = "1310.013"
        Me.Label4.Text = "Línies d'assentament"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Tag = "1310.012"
        Me.Label3.Text = "Números d'assentament"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "1310.011"
        Me.Label1.Text = "Registres esborrats:"
        '
        'frmAssentamentsEliminar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 411)
        Me.Controls.Add(Me.PanelResum)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblNúmeroLíniaZ)
        Me.Controls.Add(Me.txtNúmeroZ)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNúmeroLíniaA)
        Me.Controls.Add(Me.txtNúmeroA)
        Me.Controls.Add(Me.lbl1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(400, 450)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 150)
        Me.Name = "frmAssentamentsEliminar"
        Me.Tag = "1310"
        Me.Text = "Esborrar un bloc d'assentaments"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelResum.ResumeLayout(False)
        Me.PanelResum.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl1 As Label
    Friend WithEvents txtNúmeroA As TextBox
    Friend WithEvents lblNúmeroLíniaA As Label
    Friend WithEvents lblNúmeroLíniaZ As Label
    Friend WithEvents txtNúmeroZ As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripBarraProgrés As ToolStripStatusLabel
    Friend WithEvents ToolStripProcésEnCurs As ToolStripStatusLabel
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnAcceptar As Button
    Friend WithEvents PanelResum As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblAtencióNoEsborrats As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblAfectatsAm As Label
    Friend WithEvents lblAfectatsY As Label
    Friend WithEvents lblAfectatsX As Label
    Friend WithEvents lblAfectatsW As Label
    Friend WithEvents lblAfectatsV As Label
    Friend WithEvents lblAfectatsD As Label
    Friend WithEvents lblAfectatsI As Label
    Friend WithEvents lblAfectatsS As Label
    Friend WithEvents lblAfectatsR As Label
    Friend WithEvents lblAfectatsL As Label
    Friend WithEvents lblAfectatsA As Label

End Class
