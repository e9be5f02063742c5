<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAmortitzacioCtb
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAmortitzacioCtb))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optAgrupAmortAcum = New System.Windows.Forms.RadioButton()
        Me.optAgrupDespesa = New System.Windows.Forms.RadioButton()
        Me.optAgrupNo = New System.Windows.Forms.RadioButton()
        Me.btGeneraAssentament = New System.Windows.Forms.Button()
        Me.BN_Detall = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvDet = New System.Windows.Forms.DataGridView()
        Me.BS_Detall = New System.Windows.Forms.BindingSource(Me.components)
        Me.comboDiaris = New System.Windows.Forms.ComboBox()
        Me.LabelDiaris = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        CType(Me.BN_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_Detall.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.comboDiaris)
        Me.Panel3.Controls.Add(Me.LabelDiaris)
        Me.Panel3.Controls.Add(Me.optAgrupAmortAcum)
        Me.Panel3.Controls.Add(Me.optAgrupDespesa)
        Me.Panel3.Controls.Add(Me.optAgrupNo)
        Me.Panel3.Controls.Add(Me.btGeneraAssentament)
        Me.Panel3.Controls.Add(Me.BN_Detall)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(784, 54)
        Me.Panel3.TabIndex = 141
        '
        'optAgrupAmortAcum
        '
        Me.optAgrupAmortAcum.AutoSize = True
        Me.optAgrupAmortAcum.Location = New System.Drawing.Point(507, 34)
        Me.optAgrupAmortAcum.Name = "optAgrupAmortAcum"
        Me.optAgrupAmortAcum.Size = New System.Drawing.Size(245, 17)
        Me.optAgrupAmortAcum.TabIndex = 134
        Me.optAgrupAmortAcum.Text = "Agrupar per comptes d'amortització acumulada"
        Me.optAgrupAmortAcum.UseVisualStyleBackColor = True
        '
        'optAgrupDespesa
        '
        Me.optAgrupDespesa.AutoSize = True
        Me.optAgrupDespesa.Location = New System.Drawing.Point(507, 18)
        Me.optAgrupDespesa.Name = "optAgrupDespesa"
        Me.optAgrupDespesa.Size = New System.Drawing.Size(181, 17)
        Me.optAgrupDespesa.TabIndex = 133
        Me.optAgrupDespesa.Text = "Agrupar per comptes de despesa"
        Me.optAgrupDespesa.UseVisualStyleBackColor = True
        '
        'optAgrupNo
        '
        Me.optAgrupNo.AutoSize = True
        Me.optAgrupNo.Location = New System.Drawing.Point(507, 3)
        Me.optAgrupNo.Name = "optAgrupNo"
        Me.optAgrupNo.Size = New System.Drawing.Size(94, 17)
        Me.optAgrupNo.TabIndex = 132
        Me.optAgrupNo.Text = "Sense agrupar"
        Me.optAgrupNo.UseVisualStyleBackColor = True
        '
        'btGeneraAssentament
        '
        Me.btGeneraAssentament.BackColor = System.Drawing.Color.PeachPuff
        Me.btGeneraAssentament.Location = New System.Drawing.Point(404, 8)
        Me.btGeneraAssentament.Name = "btGeneraAssentament"
        Me.btGeneraAssentament.Size = New System.Drawing.Size(94, 40)
        Me.btGeneraAssentament.TabIndex = 129
        Me.btGeneraAssentament.Tag = "Generar Assentament{ES}Generar Asiento"
        Me.btGeneraAssentament.Text = "Generar Assentament"
        Me.btGeneraAssentament.UseVisualStyleBackColor = False
        '
        'BN_Detall
        '
        Me.BN_Detall.AddNewItem = Me.BindingNavigatorAddNewItem1
        Me.BN_Detall.AutoSize = False
        Me.BN_Detall.CountItem = Me.BindingNavigatorCountItem1
        Me.BN_Detall.DeleteItem = Me.BindingNavigatorDeleteItem1
        Me.BN_Detall.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_Detall.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5, Me.BindingNavigatorAddNewItem1, Me.BindingNavigatorDeleteItem1})
        Me.BN_Detall.Location = New System.Drawing.Point(3, 0)
        Me.BN_Detall.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.BN_Detall.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.BN_Detall.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.BN_Detall.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.BN_Detall.Name = "BN_Detall"
        Me.BN_Detall.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BN_Detall.Size = New System.Drawing.Size(253, 29)
        Me.BN_Detall.TabIndex = 128
        Me.BN_Detall.Text = "BindingNavigator1"
        '
        'BindingNavigatorAddNewItem1
        '
        Me.BindingNavigatorAddNewItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem1.Image = CType(resources.GetObject("BindingNavigatorAddNewItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem1.Name = "BindingNavigatorAddNewItem1"
        Me.BindingNavigatorAddNewItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorAddNewItem1.Text = "Agregar nuevo"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(37, 26)
        Me.BindingNavigatorCountItem1.Text = "de {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorDeleteItem1
        '
        Me.BindingNavigatorDeleteItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem1.Image = CType(resources.GetObject("BindingNavigatorDeleteItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem1.Name = "BindingNavigatorDeleteItem1"
        Me.BindingNavigatorDeleteItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem1.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorDeleteItem1.Text = "Eliminar"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem1.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        Me.BindingNavigatorMoveFirstItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveFirstItem1.Text = "Mover primero"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem1.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        Me.BindingNavigatorMovePreviousItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMovePreviousItem1.Text = "Mover anterior"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Posición"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Posición actual"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem1.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        Me.BindingNavigatorMoveNextItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveNextItem1.Text = "Mover siguiente"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem1.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        Me.BindingNavigatorMoveLastItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 26)
        Me.BindingNavigatorMoveLastItem1.Text = "Mover último"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3})
        Me.ToolStrip2.Location = New System.Drawing.Point(283, 4)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(58, 25)
        Me.ToolStrip2.TabIndex = 127
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "&Modificar"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Eliminar"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 54)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(784, 10)
        Me.Splitter1.TabIndex = 142
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvDet)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 64)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 497)
        Me.Panel2.TabIndex = 143
        '
        'dgvDet
        '
        Me.dgvDet.AllowUserToAddRows = False
        Me.dgvDet.AllowUserToDeleteRows = False
        Me.dgvDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDet.Location = New System.Drawing.Point(12, 6)
        Me.dgvDet.Name = "dgvDet"
        Me.dgvDet.RowHeadersWidth = 25
        Me.dgvDet.RowTemplate.Height = 18
        Me.dgvDet.Size = New System.Drawing.Size(760, 485)
        Me.dgvDet.TabIndex = 127
        '
        'comboDiaris
        '
        Me.comboDiaris.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboDiaris.FormattingEnabled = True
        Me.comboDiaris.Location = New System.Drawing.Point(165, 29)
        Me.comboDiaris.Name = "comboDiaris"
        Me.comboDiaris.Size = New System.Drawing.Size(176, 22)
        Me.comboDiaris.TabIndex = 136
        '
        'LabelDiaris
        '
        Me.LabelDiaris.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDiaris.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelDiaris.Location = New System.Drawing.Point(66, 32)
        Me.LabelDiaris.Name = "LabelDiaris"
        Me.LabelDiaris.Size = New System.Drawing.Size(84, 13)
        Me.LabelDiaris.TabIndex = 135
        Me.LabelDiaris.Tag = "Diari destinació{ES}Diario destino"
        Me.LabelDiaris.Text = "Diari destinació"
        Me.LabelDiaris.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAmortitzacioCtb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmAmortitzacioCtb"
        Me.Tag = "Amortitzacions{ES}Amortizaciones"
        Me.Text = "frmAmortitzacionCtb"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.BN_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_Detall.ResumeLayout(False)
        Me.BN_Detall.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BS_Detall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As Panel
    Friend WithEvents BN_Detall As BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorCountItem1 As ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator3 As ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator4 As ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem1 As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dgvDet As DataGridView
    Friend WithEvents BS_Detall As BindingSource
    Friend WithEvents btGeneraAssentament As Button
    Friend WithEvents optAgrupNo As RadioButton
    Friend WithEvents optAgrupAmortAcum As RadioButton
    Friend WithEvents optAgrupDespesa As RadioButton
    Friend WithEvents comboDiaris As ComboBox
    Friend WithEvents LabelDiaris As Label
End Class
