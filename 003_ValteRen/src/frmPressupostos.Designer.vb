<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPressupostos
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPressupostos))
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.btnCercar = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.grpTipus = New System.Windows.Forms.GroupBox()
        Me.txtImportMax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDataZ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optBuits = New System.Windows.Forms.RadioButton()
        Me.txtCentreCost = New System.Windows.Forms.TextBox()
        Me.txtDivisa = New System.Windows.Forms.TextBox()
        Me.txtImportMin = New System.Windows.Forms.TextBox()
        Me.txtControl = New System.Windows.Forms.TextBox()
        Me.txtNota = New System.Windows.Forms.TextBox()
        Me.txtDescripció = New System.Windows.Forms.TextBox()
        Me.txtCompte = New System.Windows.Forms.TextBox()
        Me.txtDataA = New System.Windows.Forms.TextBox()
        Me.txtAsdIdDet = New System.Windows.Forms.TextBox()
        Me.txtAscIdCap = New System.Windows.Forms.TextBox()
        Me.txtNúmero = New System.Windows.Forms.TextBox()
        Me.optDesquadrats = New System.Windows.Forms.RadioButton()
        Me.optCentreCost = New System.Windows.Forms.RadioButton()
        Me.optDivisa = New System.Windows.Forms.RadioButton()
        Me.optImport = New System.Windows.Forms.RadioButton()
        Me.optControl = New System.Windows.Forms.RadioButton()
        Me.optNota = New System.Windows.Forms.RadioButton()
        Me.optDescripció = New System.Windows.Forms.RadioButton()
        Me.optCompte = New System.Windows.Forms.RadioButton()
        Me.optData = New System.Windows.Forms.RadioButton()
        Me.optAsdIdDet = New System.Windows.Forms.RadioButton()
        Me.optAscIdCap = New System.Windows.Forms.RadioButton()
        Me.optNúmero = New System.Windows.Forms.RadioButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipus.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnConsultar
        '
        Me.btnConsultar.BackColor = System.Drawing.Color.Khaki
        Me.btnConsultar.Location = New System.Drawing.Point(506, 280)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(82, 37)
        Me.btnConsultar.TabIndex = 8
        Me.btnConsultar.Tag = "3500.001"
        Me.btnConsultar.Text = "&Consultar assentament"
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'btnCercar
        '
        Me.btnCercar.BackColor = System.Drawing.Color.Aqua
        Me.btnCercar.Location = New System.Drawing.Point(506, 17)
        Me.btnCercar.Name = "btnCercar"
        Me.btnCercar.Size = New System.Drawing.Size(82, 32)
        Me.btnCercar.TabIndex = 7
        Me.btnCercar.Tag = "1330.03"
        Me.btnCercar.Text = "&Cercar"
        Me.btnCercar.UseVisualStyleBackColor = False
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(8, 323)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(756, 190)
        Me.dgv1.TabIndex = 9
        '
        'grpTipus
        '
        Me.grpTipus.Controls.Add(Me.txtImportMax)
        Me.grpTipus.Controls.Add(Me.Label7)
        Me.grpTipus.Controls.Add(Me.Label11)
        Me.grpTipus.Controls.Add(Me.Label10)
        Me.grpTipus.Controls.Add(Me.Label9)
        Me.grpTipus.Controls.Add(Me.Label8)
        Me.grpTipus.Controls.Add(Me.Label6)
        Me.grpTipus.Controls.Add(Me.Label5)
        Me.grpTipus.Controls.Add(Me.txtDataZ)
        Me.grpTipus.Controls.Add(Me.Label4)
        Me.grpTipus.Controls.Add(Me.Label3)
        Me.grpTipus.Controls.Add(Me.Label2)
        Me.grpTipus.Controls.Add(Me.Label1)
        Me.grpTipus.Controls.Add(Me.optBuits)
        Me.grpTipus.Controls.Add(Me.txtCentreCost)
        Me.grpTipus.Controls.Add(Me.txtDivisa)
        Me.grpTipus.Controls.Add(Me.txtImportMin)
        Me.grpTipus.Controls.Add(Me.txtControl)
        Me.grpTipus.Controls.Add(Me.txtNota)
        Me.grpTipus.Controls.Add(Me.txtDescripció)
        Me.grpTipus.Controls.Add(Me.txtCompte)
        Me.grpTipus.Controls.Add(Me.txtDataA)
        Me.grpTipus.Controls.Add(Me.txtAsdIdDet)
        Me.grpTipus.Controls.Add(Me.txtAscIdCap)
        Me.grpTipus.Controls.Add(Me.txtNúmero)
        Me.grpTipus.Controls.Add(Me.optDesquadrats)
        Me.grpTipus.Controls.Add(Me.optCentreCost)
        Me.grpTipus.Controls.Add(Me.optDivisa)
        Me.grpTipus.Controls.Add(Me.optImport)
        Me.grpTipus.Controls.Add(Me.optControl)
        Me.grpTipus.Controls.Add(Me.optNota)
        Me.grpTipus.Controls.Add(Me.optDescripció)
        Me.grpTipus.Controls.Add(Me.optCompte)
        Me.grpTipus.Controls.Add(Me.optData)
        Me.grpTipus.Controls.Add(Me.optAsdIdDet)
        Me.grpTipus.Controls.Add(Me.optAscIdCap)
        Me.grpTipus.Controls.Add(Me.optNúmero)
        Me.grpTipus.Location = New System.Drawing.Point(12, 12)
        Me.grpTipus.Name = "grpTipus"
        Me.grpTipus.Size = New System.Drawing.Size(488, 305)
        Me.grpTipus.TabIndex = 6
        Me.grpTipus.TabStop = False
        '
        'txtImportMax
        '
        Me.txtImportMax.Location = New System.Drawing.Point(281, 189)
        Me.txtImportMax.Name = "txtImportMax"
        Me.txtImportMax.Size = New System.Drawing.Size(87, 20)
        Me.txtImportMax.TabIndex = 38
        Me.txtImportMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImportMax.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(266, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(9, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Tag = "i{ES}y"
        Me.Label7.Text = "i"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(139, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "entre"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(157, 238)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "="
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(157, 215)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(157, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(157, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(9, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Tag = "i{ES}y"
        Me.Label5.Text = "i"
        '
        'txtDataZ
        '
        Me.txtDataZ.Location = New System.Drawing.Point(269, 75)
        Me.txtDataZ.MaxLength = 10
        Me.txtDataZ.Name = "txtDataZ"
        Me.txtDataZ.Size = New System.Drawing.Size(68, 20)
        Me.txtDataZ.TabIndex = 13
        Me.txtDataZ.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "entre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(157, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(157, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "="
        '
        'optBuits
        '
        Me.optBuits.AutoSize = True
        Me.optBuits.Location = New System.Drawing.Point(6, 280)
        Me.optBuits.Name = "optBuits"
        Me.optBuits.Size = New System.Drawing.Size(116, 17)
        Me.optBuits.TabIndex = 24
        Me.optBuits.TabStop = True
        Me.optBuits.Tag = "1054.891"
        Me.optBuits.Text = "Assentaments buits"
        Me.optBuits.UseVisualStyleBackColor = True
        '
        'txtCentreCost
        '
        Me.txtCentreCost.Location = New System.Drawing.Point(176, 235)
        Me.txtCentreCost.MaxLength = 9
        Me.txtCentreCost.Name = "txtCentreCost"
        Me.txtCentreCost.Size = New System.Drawing.Size(68, 20)
        Me.txtCentreCost.TabIndex = 22
        Me.txtCentreCost.Visible = False
        '
        'txtDivisa
        '
        Me.txtDivisa.Location = New System.Drawing.Point(176, 212)
        Me.txtDivisa.MaxLength = 3
        Me.txtDivisa.Name = "txtDivisa"
        Me.txtDivisa.Size = New System.Drawing.Size(29, 20)
        Me.txtDivisa.TabIndex = 21
        Me.txtDivisa.Visible = False
        '
        'txtImportMin
        '
        Me.txtImportMin.Location = New System.Drawing.Point(176, 189)
        Me.txtImportMin.Name = "txtImportMin"
        Me.txtImportMin.Size = New System.Drawing.Size(87, 20)
        Me.txtImportMin.TabIndex = 20
        Me.txtImportMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtImportMin.Visible = False
        '
        'txtControl
        '
        Me.txtControl.Location = New System.Drawing.Point(176, 166)
        Me.txtControl.MaxLength = 60
        Me.txtControl.Name = "txtControl"
        Me.txtControl.Size = New System.Drawing.Size(274, 20)
        Me.txtControl.TabIndex = 19
        Me.txtControl.Visible = False
        '
        'txtNota
        '
        Me.txtNota.Location = New System.Drawing.Point(176, 143)
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(274, 20)
        Me.txtNota.TabIndex = 18
        Me.txtNota.Visible = False
        '
        'txtDescripció
        '
        Me.txtDescripció.Location = New System.Drawing.Point(176, 120)
        Me.txtDescripció.MaxLength = 35
        Me.txtDescripció.Name = "txtDescripció"
        Me.txtDescripció.Size = New System.Drawing.Size(274, 20)
        Me.txtDescripció.TabIndex = 17
        Me.txtDescripció.Visible = False
        '
        'txtCompte
        '
        Me.txtCompte.Location = New System.Drawing.Point(176, 97)
        Me.txtCompte.MaxLength = 9
        Me.txtCompte.Name = "txtCompte"
        Me.txtCompte.Size = New System.Drawing.Size(68, 20)
        Me.txtCompte.TabIndex = 16
        Me.txtCompte.Visible = False
        '
        'txtDataA
        '
        Me.txtDataA.Location = New System.Drawing.Point(176, 74)
        Me.txtDataA.MaxLength = 10
        Me.txtDataA.Name = "txtDataA"
        Me.txtDataA.Size = New System.Drawing.Size(68, 20)
        Me.txtDataA.TabIndex = 11
        Me.txtDataA.Visible = False
        '
        'txtAsdIdDet
        '
        Me.txtAsdIdDet.Location = New System.Drawing.Point(176, 51)
        Me.txtAsdIdDet.Name = "txtAsdIdDet"
        Me.txtAsdIdDet.Size = New System.Drawing.Size(68, 20)
        Me.txtAsdIdDet.TabIndex = 14
        Me.txtAsdIdDet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAsdIdDet.Visible = False
        '
        'txtAscIdCap
        '
        Me.txtAscIdCap.Location = New System.Drawing.Point(176, 28)
        Me.txtAscIdCap.Name = "txtAscIdCap"
        Me.txtAscIdCap.Size = New System.Drawing.Size(68, 20)
        Me.txtAscIdCap.TabIndex = 13
        Me.txtAscIdCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtAscIdCap.Visible = False
        '
        'txtNúmero
        '
        Me.txtNúmero.Location = New System.Drawing.Point(176, 5)
        Me.txtNúmero.Name = "txtNúmero"
        Me.txtNúmero.Size = New System.Drawing.Size(68, 20)
        Me.txtNúmero.TabIndex = 12
        Me.txtNúmero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtNúmero.Visible = False
        '
        'optDesquadrats
        '
        Me.optDesquadrats.AutoSize = True
        Me.optDesquadrats.Location = New System.Drawing.Point(6, 259)
        Me.optDesquadrats.Name = "optDesquadrats"
        Me.optDesquadrats.Size = New System.Drawing.Size(152, 17)
        Me.optDesquadrats.TabIndex = 11
        Me.optDesquadrats.TabStop = True
        Me.optDesquadrats.Tag = "1330.01"
        Me.optDesquadrats.Text = "Assentaments desquadrats"
        Me.optDesquadrats.UseVisualStyleBackColor = True
        '
        'optCentreCost
        '
        Me.optCentreCost.AutoSize = True
        Me.optCentreCost.Location = New System.Drawing.Point(6, 236)
        Me.optCentreCost.Name = "optCentreCost"
        Me.optCentreCost.Size = New System.Drawing.Size(94, 17)
        Me.optCentreCost.TabIndex = 10
        Me.optCentreCost.TabStop = True
        Me.optCentreCost.Tag = "12"
        Me.optCentreCost.Text = "Centre de cost"
        Me.optCentreCost.UseVisualStyleBackColor = True
        '
        'optDivisa
        '
        Me.optDivisa.AutoSize = True
        Me.optDivisa.Location = New System.Drawing.Point(6, 213)
        Me.optDivisa.Name = "optDivisa"
        Me.optDivisa.Size = New System.Drawing.Size(54, 17)
        Me.optDivisa.TabIndex = 9
        Me.optDivisa.TabStop = True
        Me.optDivisa.Tag = "14"
        Me.optDivisa.Text = "Divisa"
        Me.optDivisa.UseVisualStyleBackColor = True
        '
        'optImport
        '
        Me.optImport.AutoSize = True
        Me.optImport.Location = New System.Drawing.Point(6, 190)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(54, 17)
        Me.optImport.TabIndex = 8
        Me.optImport.TabStop = True
        Me.optImport.Tag = "11"
        Me.optImport.Text = "Import"
        Me.optImport.UseVisualStyleBackColor = True
        '
        'optControl
        '
        Me.optControl.AutoSize = True
        Me.optControl.Location = New System.Drawing.Point(6, 167)
        Me.optControl.Name = "optControl"
        Me.optControl.Size = New System.Drawing.Size(112, 17)
        Me.optControl.TabIndex = 7
        Me.optControl.TabStop = True
        Me.optControl.Tag = "Control/Document{ES}Control/Documento"
        Me.optControl.Text = "Control/Document"
        Me.optControl.UseVisualStyleBackColor = True
        '
        'optNota
        '
        Me.optNota.AutoSize = True
        Me.optNota.Location = New System.Drawing.Point(6, 144)
        Me.optNota.Name = "optNota"
        Me.optNota.Size = New System.Drawing.Size(48, 17)
        Me.optNota.TabIndex = 6
        Me.optNota.TabStop = True
        Me.optNota.Text = "Nota"
        Me.optNota.UseVisualStyleBackColor = True
        '
        'optDescripció
        '
        Me.optDescripció.AutoSize = True
        Me.optDescripció.Location = New System.Drawing.Point(6, 121)
        Me.optDescripció.Name = "optDescripció"
        Me.optDescripció.Size = New System.Drawing.Size(138, 17)
        Me.optDescripció.TabIndex = 5
        Me.optDescripció.TabStop = True
        Me.optDescripció.Tag = "Descripció assentament{ES}Descripción asiento"
        Me.optDescripció.Text = "Descripció assentament"
        Me.optDescripció.UseVisualStyleBackColor = True
        '
        'optCompte
        '
        Me.optCompte.AutoSize = True
        Me.optCompte.Location = New System.Drawing.Point(6, 98)
        Me.optCompte.Name = "optCompte"
        Me.optCompte.Size = New System.Drawing.Size(61, 17)
        Me.optCompte.TabIndex = 4
        Me.optCompte.TabStop = True
        Me.optCompte.Tag = "9"
        Me.optCompte.Text = "Compte"
        Me.optCompte.UseVisualStyleBackColor = True
        '
        'optData
        '
        Me.optData.AutoSize = True
        Me.optData.Location = New System.Drawing.Point(6, 75)
        Me.optData.Name = "optData"
        Me.optData.Size = New System.Drawing.Size(48, 17)
        Me.optData.TabIndex = 3
        Me.optData.TabStop = True
        Me.optData.Tag = "8"
        Me.optData.Text = "Data"
        Me.optData.UseVisualStyleBackColor = True
        '
        'optAsdIdDet
        '
        Me.optAsdIdDet.AutoSize = True
        Me.optAsdIdDet.Location = New System.Drawing.Point(6, 52)
        Me.optAsdIdDet.Name = "optAsdIdDet"
        Me.optAsdIdDet.Size = New System.Drawing.Size(128, 17)
        Me.optAsdIdDet.TabIndex = 2
        Me.optAsdIdDet.TabStop = True
        Me.optAsdIdDet.Tag = "Id línia d'assentament{ES}Id linea de asiento"
        Me.optAsdIdDet.Text = "Id línia d'assentament"
        Me.optAsdIdDet.UseVisualStyleBackColor = True
        '
        'optAscIdCap
        '
        Me.optAscIdCap.AutoSize = True
        Me.optAscIdCap.Location = New System.Drawing.Point(6, 29)
        Me.optAscIdCap.Name = "optAscIdCap"
        Me.optAscIdCap.Size = New System.Drawing.Size(133, 17)
        Me.optAscIdCap.TabIndex = 1
        Me.optAscIdCap.TabStop = True
        Me.optAscIdCap.Tag = "Id assentament (capç.){ES}Id asiento (cabecera)"
        Me.optAscIdCap.Text = "Id assentament (capç.)"
        Me.optAscIdCap.UseVisualStyleBackColor = True
        '
        'optNúmero
        '
        Me.optNúmero.AutoSize = True
        Me.optNúmero.Location = New System.Drawing.Point(6, 6)
        Me.optNúmero.Name = "optNúmero"
        Me.optNúmero.Size = New System.Drawing.Size(62, 17)
        Me.optNúmero.TabIndex = 0
        Me.optNúmero.TabStop = True
        Me.optNúmero.Text = "Número"
        Me.optNúmero.UseVisualStyleBackColor = True
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Mover último"
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(12, 516)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(257, 25)
        Me.BN_DGV.TabIndex = 10
        Me.BN_DGV.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Agregar nuevo"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(37, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Eliminar"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Mover anterior"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Posición"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Posición actual"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Mover siguiente"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'frmPressupostos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 561)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnCercar)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.grpTipus)
        Me.Controls.Add(Me.BN_DGV)
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmPressupostos"
        Me.Text = "frmPressupostos"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipus.ResumeLayout(False)
        Me.grpTipus.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents btnCercar As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents grpTipus As System.Windows.Forms.GroupBox
    Friend WithEvents txtImportMax As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDataZ As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optBuits As System.Windows.Forms.RadioButton
    Friend WithEvents txtCentreCost As System.Windows.Forms.TextBox
    Friend WithEvents txtDivisa As System.Windows.Forms.TextBox
    Friend WithEvents txtImportMin As System.Windows.Forms.TextBox
    Friend WithEvents txtControl As System.Windows.Forms.TextBox
    Friend WithEvents txtNota As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripció As System.Windows.Forms.TextBox
    Friend WithEvents txtCompte As System.Windows.Forms.TextBox
    Friend WithEvents txtDataA As System.Windows.Forms.TextBox
    Friend WithEvents txtAsdIdDet As System.Windows.Forms.TextBox
    Friend WithEvents txtAscIdCap As System.Windows.Forms.TextBox
    Friend WithEvents txtNúmero As System.Windows.Forms.TextBox
    Friend WithEvents optDesquadrats As System.Windows.Forms.RadioButton
    Friend WithEvents optCentreCost As System.Windows.Forms.RadioButton
    Friend WithEvents optDivisa As System.Windows.Forms.RadioButton
    Friend WithEvents optImport As System.Windows.Forms.RadioButton
    Friend WithEvents optControl As System.Windows.Forms.RadioButton
    Friend WithEvents optNota As System.Windows.Forms.RadioButton
    Friend WithEvents optDescripció As System.Windows.Forms.RadioButton
    Friend WithEvents optCompte As System.Windows.Forms.RadioButton
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents optAsdIdDet As System.Windows.Forms.RadioButton
    Friend WithEvents optAscIdCap As System.Windows.Forms.RadioButton
    Friend WithEvents optNúmero As System.Windows.Forms.RadioButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BN_DGV As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
End Class
