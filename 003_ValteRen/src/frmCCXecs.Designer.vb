<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCXecs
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCXecs))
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
		Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
		Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.grpFiltre = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblSituacióPagat = New System.Windows.Forms.Label()
		Me.comboSituació = New System.Windows.Forms.ComboBox()
		Me.lblClientNom = New System.Windows.Forms.Label()
		Me.btnTriaClient = New System.Windows.Forms.Button()
		Me.txtClient = New System.Windows.Forms.TextBox()
		Me.dgv1 = New System.Windows.Forms.DataGridView()
		Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
		Me.btnSortir = New System.Windows.Forms.Button()
		Me.btnModificar = New System.Windows.Forms.Button()
		Me.btnEliminar = New System.Windows.Forms.Button()
		Me.btnNou = New System.Windows.Forms.Button()
		Me.btnLlistats = New System.Windows.Forms.Button()
		Me.btnCancelar = New System.Windows.Forms.Button()
		Me.btnAcceptar = New System.Windows.Forms.Button()
		CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BN_DGV.SuspendLayout()
		Me.grpFiltre.SuspendLayout()
		CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'BN_DGV
		'
		Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
		Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.BN_DGV.AutoSize = False
		Me.BN_DGV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
		Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
		Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
		Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
		Me.BN_DGV.Location = New System.Drawing.Point(9, 480)
		Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
		Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
		Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
		Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
		Me.BN_DGV.Name = "BN_DGV"
		Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
		Me.BN_DGV.Size = New System.Drawing.Size(225, 25)
		Me.BN_DGV.TabIndex = 109
		Me.BN_DGV.Text = "BindingNavigator1"
		'
		'BindingNavigatorAddNewItem
		'
		Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
		Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 20)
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
		Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 20)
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
		'BindingNavigatorMoveLastItem
		'
		Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
		Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
		Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
		Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
		Me.BindingNavigatorMoveLastItem.Text = "Mover último"
		'
		'BindingNavigatorSeparator2
		'
		Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
		Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
		'
		'grpFiltre
		'
		Me.grpFiltre.Controls.Add(Me.Label1)
		Me.grpFiltre.Controls.Add(Me.lblSituacióPagat)
		Me.grpFiltre.Controls.Add(Me.comboSituació)
		Me.grpFiltre.Controls.Add(Me.lblClientNom)
		Me.grpFiltre.Controls.Add(Me.btnTriaClient)
		Me.grpFiltre.Controls.Add(Me.txtClient)
		Me.grpFiltre.ForeColor = System.Drawing.Color.Navy
		Me.grpFiltre.Location = New System.Drawing.Point(12, 8)
		Me.grpFiltre.Name = "grpFiltre"
		Me.grpFiltre.Size = New System.Drawing.Size(625, 40)
		Me.grpFiltre.TabIndex = 107
		Me.grpFiltre.TabStop = False
		Me.grpFiltre.Tag = "3500.004"
		Me.grpFiltre.Text = "Filtre :"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Navy
		Me.Label1.Location = New System.Drawing.Point(47, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(50, 13)
		Me.Label1.TabIndex = 12
		Me.Label1.Tag = "42"
		Me.Label1.Text = "Client"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblSituacióPagat
		'
		Me.lblSituacióPagat.AutoSize = True
		Me.lblSituacióPagat.ForeColor = System.Drawing.Color.Navy
		Me.lblSituacióPagat.Location = New System.Drawing.Point(397, 18)
		Me.lblSituacióPagat.Name = "lblSituacióPagat"
		Me.lblSituacióPagat.Size = New System.Drawing.Size(45, 13)
		Me.lblSituacióPagat.TabIndex = 10
		Me.lblSituacióPagat.Tag = "83"
		Me.lblSituacióPagat.Text = "Situació"
		Me.lblSituacióPagat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'comboSituació
		'
		Me.comboSituació.FormattingEnabled = True
		Me.comboSituació.Location = New System.Drawing.Point(458, 14)
		Me.comboSituació.Name = "comboSituació"
		Me.comboSituació.Size = New System.Drawing.Size(72, 21)
		Me.comboSituació.TabIndex = 11
		Me.comboSituació.TabStop = False
		'
		'lblClientNom
		'
		Me.lblClientNom.AutoSize = True
		Me.lblClientNom.ForeColor = System.Drawing.Color.Navy
		Me.lblClientNom.Location = New System.Drawing.Point(198, 18)
		Me.lblClientNom.Name = "lblClientNom"
		Me.lblClientNom.Size = New System.Drawing.Size(28, 13)
		Me.lblClientNom.TabIndex = 7
		Me.lblClientNom.Tag = "Tots{ES}Todos"
		Me.lblClientNom.Text = "Tots"
		'
		'btnTriaClient
		'
		Me.btnTriaClient.AutoSize = True
		Me.btnTriaClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.btnTriaClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTriaClient.Image = CType(resources.GetObject("btnTriaClient.Image"), System.Drawing.Image)
		Me.btnTriaClient.Location = New System.Drawing.Point(172, 13)
		Me.btnTriaClient.Name = "btnTriaClient"
		Me.btnTriaClient.Size = New System.Drawing.Size(22, 22)
		Me.btnTriaClient.TabIndex = 6
		Me.btnTriaClient.TabStop = False
		Me.btnTriaClient.UseVisualStyleBackColor = True
		'
		'txtClient
		'
		Me.txtClient.Location = New System.Drawing.Point(103, 14)
		Me.txtClient.MaxLength = 9
		Me.txtClient.Name = "txtClient"
		Me.txtClient.Size = New System.Drawing.Size(63, 20)
		Me.txtClient.TabIndex = 5
		Me.txtClient.TabStop = False
		'
		'dgv1
		'
		Me.dgv1.AllowUserToAddRows = False
		Me.dgv1.AllowUserToDeleteRows = False
		Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgv1.Location = New System.Drawing.Point(12, 54)
		Me.dgv1.Name = "dgv1"
		Me.dgv1.RowHeadersWidth = 25
		Me.dgv1.RowTemplate.Height = 18
		Me.dgv1.Size = New System.Drawing.Size(778, 423)
		Me.dgv1.TabIndex = 108
		'
		'btnSortir
		'
		Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSortir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnSortir.Location = New System.Drawing.Point(810, 461)
		Me.btnSortir.Name = "btnSortir"
		Me.btnSortir.Size = New System.Drawing.Size(75, 41)
		Me.btnSortir.TabIndex = 161
		Me.btnSortir.Tag = "1"
		Me.btnSortir.Text = "&Sortir"
		Me.btnSortir.UseVisualStyleBackColor = False
		'
		'btnModificar
		'
		Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnModificar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnModificar.Location = New System.Drawing.Point(810, 98)
		Me.btnModificar.Name = "btnModificar"
		Me.btnModificar.Size = New System.Drawing.Size(75, 29)
		Me.btnModificar.TabIndex = 160
		Me.btnModificar.Tag = "5"
		Me.btnModificar.Text = "&Modificar"
		Me.btnModificar.UseVisualStyleBackColor = False
		'
		'btnEliminar
		'
		Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnEliminar.Location = New System.Drawing.Point(810, 133)
		Me.btnEliminar.Name = "btnEliminar"
		Me.btnEliminar.Size = New System.Drawing.Size(75, 29)
		Me.btnEliminar.TabIndex = 159
		Me.btnEliminar.Tag = "6"
		Me.btnEliminar.Text = "&Eliminar"
		Me.btnEliminar.UseVisualStyleBackColor = False
		'
		'btnNou
		'
		Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnNou.BackColor = System.Drawing.Color.White
		Me.btnNou.Location = New System.Drawing.Point(810, 63)
		Me.btnNou.Name = "btnNou"
		Me.btnNou.Size = New System.Drawing.Size(75, 29)
		Me.btnNou.TabIndex = 158
		Me.btnNou.Tag = "4"
		Me.btnNou.Text = "&Nou"
		Me.btnNou.UseVisualStyleBackColor = False
		'
		'btnLlistats
		'
		Me.btnLlistats.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnLlistats.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.btnLlistats.Location = New System.Drawing.Point(810, 210)
		Me.btnLlistats.Name = "btnLlistats"
		Me.btnLlistats.Size = New System.Drawing.Size(75, 29)
		Me.btnLlistats.TabIndex = 162
		Me.btnLlistats.Tag = "Llistats{ES}Listados"
		Me.btnLlistats.Text = "Llistats"
		Me.btnLlistats.UseVisualStyleBackColor = False
		'
		'btnCancelar
		'
		Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnCancelar.Location = New System.Drawing.Point(810, 383)
		Me.btnCancelar.Name = "btnCancelar"
		Me.btnCancelar.Size = New System.Drawing.Size(76, 38)
		Me.btnCancelar.TabIndex = 164
		Me.btnCancelar.Tag = "3"
		Me.btnCancelar.Text = "Cancelar"
		Me.btnCancelar.UseVisualStyleBackColor = False
		'
		'btnAcceptar
		'
		Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.btnAcceptar.Location = New System.Drawing.Point(810, 427)
		Me.btnAcceptar.Name = "btnAcceptar"
		Me.btnAcceptar.Size = New System.Drawing.Size(76, 38)
		Me.btnAcceptar.TabIndex = 163
		Me.btnAcceptar.Tag = "2"
		Me.btnAcceptar.Text = "Acceptar"
		Me.btnAcceptar.UseVisualStyleBackColor = False
		'
		'frmCCXecs
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(897, 514)
		Me.Controls.Add(Me.btnCancelar)
		Me.Controls.Add(Me.btnAcceptar)
		Me.Controls.Add(Me.btnLlistats)
		Me.Controls.Add(Me.btnSortir)
		Me.Controls.Add(Me.btnModificar)
		Me.Controls.Add(Me.btnEliminar)
		Me.Controls.Add(Me.btnNou)
		Me.Controls.Add(Me.BN_DGV)
		Me.Controls.Add(Me.grpFiltre)
		Me.Controls.Add(Me.dgv1)
		Me.Name = "frmCCXecs"
		Me.Tag = "Xecs{ES}Cheques"
		Me.Text = "Xecs"
		CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
		Me.BN_DGV.ResumeLayout(False)
		Me.BN_DGV.PerformLayout()
		Me.grpFiltre.ResumeLayout(False)
		Me.grpFiltre.PerformLayout()
		CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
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
	Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
	Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents grpFiltre As System.Windows.Forms.GroupBox
	Friend WithEvents lblSituacióPagat As System.Windows.Forms.Label
	Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
	Friend WithEvents lblClientNom As System.Windows.Forms.Label
	Friend WithEvents btnTriaClient As System.Windows.Forms.Button
	Friend WithEvents txtClient As System.Windows.Forms.TextBox
	Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
	Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnSortir As System.Windows.Forms.Button
	Friend WithEvents btnModificar As System.Windows.Forms.Button
	Friend WithEvents btnEliminar As System.Windows.Forms.Button
	Friend WithEvents btnNou As System.Windows.Forms.Button
	Friend WithEvents btnLlistats As System.Windows.Forms.Button
	Friend WithEvents btnCancelar As System.Windows.Forms.Button
	Friend WithEvents btnAcceptar As System.Windows.Forms.Button
End Class
