<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCTriaEfecteACobrar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCTriaEfecteACobrar))
        Me.lblClient = New System.Windows.Forms.Label()
        Me.lblFacClient = New System.Windows.Forms.Label()
        Me.lblComDescripció = New System.Windows.Forms.Label()
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.comboForPag = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optAmbdós = New System.Windows.Forms.RadioButton()
        Me.optGestióCobrament = New System.Windows.Forms.RadioButton()
        Me.optPendents = New System.Windows.Forms.RadioButton()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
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
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblClient
        '
        Me.lblClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClient.ForeColor = System.Drawing.Color.Navy
        Me.lblClient.Location = New System.Drawing.Point(37, 5)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(52, 18)
        Me.lblClient.TabIndex = 3
        Me.lblClient.Tag = "42"
        Me.lblClient.Text = "Client"
        Me.lblClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFacClient
        '
        Me.lblFacClient.AutoSize = True
        Me.lblFacClient.Location = New System.Drawing.Point(96, 9)
        Me.lblFacClient.Name = "lblFacClient"
        Me.lblFacClient.Size = New System.Drawing.Size(61, 13)
        Me.lblFacClient.TabIndex = 4
        Me.lblFacClient.Text = "123456789"
        '
        'lblComDescripció
        '
        Me.lblComDescripció.AutoSize = True
        Me.lblComDescripció.Location = New System.Drawing.Point(96, 23)
        Me.lblComDescripció.Name = "lblComDescripció"
        Me.lblComDescripció.Size = New System.Drawing.Size(10, 13)
        Me.lblComDescripció.TabIndex = 5
        Me.lblComDescripció.Text = "-"
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(18, 53)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(75, 13)
        Me.lblFiltre3.TabIndex = 10
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(99, 50)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(203, 22)
        Me.comboForPag.TabIndex = 11
        Me.comboForPag.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optAmbdós)
        Me.GroupBox1.Controls.Add(Me.optGestióCobrament)
        Me.GroupBox1.Controls.Add(Me.optPendents)
        Me.GroupBox1.Location = New System.Drawing.Point(320, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(151, 74)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "Situació{ES}Situación"
        Me.GroupBox1.Text = "Situació"
        '
        'optAmbdós
        '
        Me.optAmbdós.AutoSize = True
        Me.optAmbdós.Location = New System.Drawing.Point(6, 50)
        Me.optAmbdós.Name = "optAmbdós"
        Me.optAmbdós.Size = New System.Drawing.Size(63, 17)
        Me.optAmbdós.TabIndex = 2
        Me.optAmbdós.TabStop = True
        Me.optAmbdós.Tag = "Ambdós{ES}Ambos"
        Me.optAmbdós.Text = "Ambdós"
        Me.optAmbdós.UseVisualStyleBackColor = True
        '
        'optGestióCobrament
        '
        Me.optGestióCobrament.AutoSize = True
        Me.optGestióCobrament.Location = New System.Drawing.Point(6, 32)
        Me.optGestióCobrament.Name = "optGestióCobrament"
        Me.optGestióCobrament.Size = New System.Drawing.Size(138, 17)
        Me.optGestióCobrament.TabIndex = 1
        Me.optGestióCobrament.TabStop = True
        Me.optGestióCobrament.Tag = "en Gestió de cobrament{ES}en Gestión de cobro"
        Me.optGestióCobrament.Text = "en Gestió de cobrament"
        Me.optGestióCobrament.UseVisualStyleBackColor = True
        '
        'optPendents
        '
        Me.optPendents.AutoSize = True
        Me.optPendents.Location = New System.Drawing.Point(6, 14)
        Me.optPendents.Name = "optPendents"
        Me.optPendents.Size = New System.Drawing.Size(70, 17)
        Me.optPendents.TabIndex = 0
        Me.optPendents.TabStop = True
        Me.optPendents.Tag = "Pendents{ES}Pendientes"
        Me.optPendents.Text = "Pendents"
        Me.optPendents.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(3, 83)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(778, 238)
        Me.dgv1.TabIndex = 13
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(623, 322)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 37)
        Me.btnCancelar.TabIndex = 153
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(705, 322)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 37)
        Me.btnAcceptar.TabIndex = 152
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.AutoSize = False
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(3, 327)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(302, 25)
        Me.BN_DGV.TabIndex = 154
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
        'frmCCTriaEfecteACobrar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 362)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblFiltre3)
        Me.Controls.Add(Me.comboForPag)
        Me.Controls.Add(Me.lblComDescripció)
        Me.Controls.Add(Me.lblFacClient)
        Me.Controls.Add(Me.lblClient)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmCCTriaEfecteACobrar"
        Me.Tag = "Efectes a cobrar{ES}Efectos a cobrar"
        Me.Text = "Efectes a cobrar"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents lblFacClient As System.Windows.Forms.Label
    Friend WithEvents lblComDescripció As System.Windows.Forms.Label
    Friend WithEvents lblFiltre3 As System.Windows.Forms.Label
    Friend WithEvents comboForPag As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAmbdós As System.Windows.Forms.RadioButton
    Friend WithEvents optGestióCobrament As System.Windows.Forms.RadioButton
    Friend WithEvents optPendents As System.Windows.Forms.RadioButton
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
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
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
End Class
