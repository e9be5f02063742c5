<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCentres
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCentres))
        Me.grpBusca = New System.Windows.Forms.GroupBox()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.txtBusca = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.grpExpand = New System.Windows.Forms.GroupBox()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt0 = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatDelPlaDeComptes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnNou = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnImprimirExtracte = New System.Windows.Forms.Button()
        Me.grpBusca.SuspendLayout()
        Me.grpExpand.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBusca
        '
        Me.grpBusca.Controls.Add(Me.btnRefrescar)
        Me.grpBusca.Controls.Add(Me.txtBusca)
        Me.grpBusca.Location = New System.Drawing.Point(142, 27)
        Me.grpBusca.Name = "grpBusca"
        Me.grpBusca.Size = New System.Drawing.Size(274, 47)
        Me.grpBusca.TabIndex = 112
        Me.grpBusca.TabStop = False
        Me.grpBusca.Tag = "Filtre : (Codi, Descripció){ES}Filtro : (Codigo, Descripción)"
        Me.grpBusca.Text = "Filtre : (Codi, Descripció)"
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Location = New System.Drawing.Point(211, 14)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(56, 22)
        Me.btnRefrescar.TabIndex = 6
        Me.btnRefrescar.Text = "Filtrar"
        Me.btnRefrescar.UseVisualStyleBackColor = True
        '
        'txtBusca
        '
        Me.txtBusca.Location = New System.Drawing.Point(6, 16)
        Me.txtBusca.Name = "txtBusca"
        Me.txtBusca.Size = New System.Drawing.Size(199, 20)
        Me.txtBusca.TabIndex = 5
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(3, 94)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(428, 456)
        Me.TreeView1.TabIndex = 111
        '
        'grpExpand
        '
        Me.grpExpand.Controls.Add(Me.opt3)
        Me.grpExpand.Controls.Add(Me.opt2)
        Me.grpExpand.Controls.Add(Me.opt1)
        Me.grpExpand.Controls.Add(Me.opt0)
        Me.grpExpand.Location = New System.Drawing.Point(3, 27)
        Me.grpExpand.Name = "grpExpand"
        Me.grpExpand.Size = New System.Drawing.Size(133, 68)
        Me.grpExpand.TabIndex = 113
        Me.grpExpand.TabStop = False
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Location = New System.Drawing.Point(41, 45)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(31, 17)
        Me.opt3.TabIndex = 3
        Me.opt3.TabStop = True
        Me.opt3.Text = "0"
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Location = New System.Drawing.Point(30, 32)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(31, 17)
        Me.opt2.TabIndex = 2
        Me.opt2.TabStop = True
        Me.opt2.Text = "0"
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Location = New System.Drawing.Point(19, 19)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(31, 17)
        Me.opt1.TabIndex = 1
        Me.opt1.TabStop = True
        Me.opt1.Text = "0"
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.Location = New System.Drawing.Point(5, 6)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(31, 17)
        Me.opt0.TabIndex = 0
        Me.opt0.TabStop = True
        Me.opt0.Text = "0"
        Me.opt0.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(518, 24)
        Me.MenuStrip1.TabIndex = 116
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarNou, Me.mnuEditarModificar, Me.mnuEditarEliminar, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'mnuEditarNou
        '
        Me.mnuEditarNou.Image = CType(resources.GetObject("mnuEditarNou.Image"), System.Drawing.Image)
        Me.mnuEditarNou.Name = "mnuEditarNou"
        Me.mnuEditarNou.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarNou.Tag = "Nou compte{ES}Nueva cuenta"
        Me.mnuEditarNou.Text = "Nou compte"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar
        '
        Me.mnuEditarEliminar.Image = CType(resources.GetObject("mnuEditarEliminar.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar.Name = "mnuEditarEliminar"
        Me.mnuEditarEliminar.Size = New System.Drawing.Size(141, 22)
        Me.mnuEditarEliminar.Text = "Eliminar"
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(141, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatDelPlaDeComptes})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatDelPlaDeComptes
        '
        Me.mnuLlistatDelPlaDeComptes.Name = "mnuLlistatDelPlaDeComptes"
        Me.mnuLlistatDelPlaDeComptes.Size = New System.Drawing.Size(210, 22)
        Me.mnuLlistatDelPlaDeComptes.Tag = "Llistat del Pla de Comptes{ES}Listado del Plan de Cuentas"
        Me.mnuLlistatDelPlaDeComptes.Text = "Llistat del Pla de Comptes"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'btnEliminar
        '
        Me.btnEliminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEliminar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEliminar.Image = CType(resources.GetObject("btnEliminar.Image"), System.Drawing.Image)
        Me.btnEliminar.Location = New System.Drawing.Point(465, 161)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(29, 29)
        Me.btnEliminar.TabIndex = 157
        Me.btnEliminar.Tag = ""
        Me.btnEliminar.UseVisualStyleBackColor = False
        '
        'btnNou
        '
        Me.btnNou.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNou.BackColor = System.Drawing.Color.White
        Me.btnNou.Image = CType(resources.GetObject("btnNou.Image"), System.Drawing.Image)
        Me.btnNou.Location = New System.Drawing.Point(465, 91)
        Me.btnNou.Name = "btnNou"
        Me.btnNou.Size = New System.Drawing.Size(29, 29)
        Me.btnNou.TabIndex = 156
        Me.btnNou.Tag = ""
        Me.btnNou.UseVisualStyleBackColor = False
        '
        'btnModificar
        '
        Me.btnModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModificar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnModificar.Image = CType(resources.GetObject("btnModificar.Image"), System.Drawing.Image)
        Me.btnModificar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModificar.Location = New System.Drawing.Point(465, 126)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(29, 29)
        Me.btnModificar.TabIndex = 155
        Me.btnModificar.Tag = ""
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'btnImprimirExtracte
        '
        Me.btnImprimirExtracte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimirExtracte.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnImprimirExtracte.Location = New System.Drawing.Point(437, 227)
        Me.btnImprimirExtracte.Name = "btnImprimirExtracte"
        Me.btnImprimirExtracte.Size = New System.Drawing.Size(81, 47)
        Me.btnImprimirExtracte.TabIndex = 158
        Me.btnImprimirExtracte.Tag = "Fitxa extracte de moviments{ES}Ficha de extracto de movimientos"
        Me.btnImprimirExtracte.Text = "Fitxa extracte de moviments"
        Me.btnImprimirExtracte.UseVisualStyleBackColor = False
        '
        'frmCentres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 562)
        Me.Controls.Add(Me.btnImprimirExtracte)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnNou)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.grpExpand)
        Me.Controls.Add(Me.grpBusca)
        Me.Controls.Add(Me.TreeView1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 600)
        Me.Name = "frmCentres"
        Me.Tag = "3100"
        Me.Text = "Centres de Cost"
        Me.grpBusca.ResumeLayout(False)
        Me.grpBusca.PerformLayout()
        Me.grpExpand.ResumeLayout(False)
        Me.grpExpand.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpBusca As System.Windows.Forms.GroupBox
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents txtBusca As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents grpExpand As System.Windows.Forms.GroupBox
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt0 As System.Windows.Forms.RadioButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarNou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatDelPlaDeComptes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnNou As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnImprimirExtracte As Button
End Class
