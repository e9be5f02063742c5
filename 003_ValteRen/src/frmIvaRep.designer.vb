<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIvaRep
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIvaRep))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEditarOrdenar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistatRegistre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsTraspàsSII = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsOmplirDades = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.BN_DGV = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminar1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminarGrup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarBloquejarUnBloc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarDesbloquejarUnBloc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarModificar, Me.mnuEditarEliminar1, Me.mnuEditarEliminarGrup, Me.ToolStripSeparator1, Me.mnuEditarOrdenar, Me.ToolStripSeparator3, Me.mnuEditarBloquejarUnBloc, Me.mnuEditarDesbloquejarUnBloc, Me.ToolStripSeparator2, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(267, 6)
        '
        'mnuEditarOrdenar
        '
        Me.mnuEditarOrdenar.Name = "mnuEditarOrdenar"
        Me.mnuEditarOrdenar.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarOrdenar.Tag = "23.001"
        Me.mnuEditarOrdenar.Text = "Ordenar i renumerar un bloc de línies"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(267, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(267, 6)
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistatRegistre})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistatRegistre
        '
        Me.mnuLlistatRegistre.Name = "mnuLlistatRegistre"
        Me.mnuLlistatRegistre.Size = New System.Drawing.Size(251, 22)
        Me.mnuLlistatRegistre.Tag = "1660"
        Me.mnuLlistatRegistre.Text = "Llistat del registre d'Iva Repercutit"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilitatsTraspàsSII, Me.mnuUtilitatsOmplirDades})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuUtilitatsTraspàsSII
        '
        Me.mnuUtilitatsTraspàsSII.Name = "mnuUtilitatsTraspàsSII"
        Me.mnuUtilitatsTraspàsSII.Size = New System.Drawing.Size(440, 22)
        Me.mnuUtilitatsTraspàsSII.Tag = "1820.002"
        Me.mnuUtilitatsTraspàsSII.Text = "Confecció del document Excel de traspàs SII"
        '
        'mnuUtilitatsOmplirDades
        '
        Me.mnuUtilitatsOmplirDades.Name = "mnuUtilitatsOmplirDades"
        Me.mnuUtilitatsOmplirDades.Size = New System.Drawing.Size(440, 22)
        Me.mnuUtilitatsOmplirDades.Tag = "1821"
        Me.mnuUtilitatsOmplirDades.Text = "Omplir dades incompletes a partir de dades fiscals i valors per defecte"
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(12, 27)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(860, 380)
        Me.dgv1.TabIndex = 3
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
        Me.BN_DGV.Location = New System.Drawing.Point(12, 410)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(225, 25)
        Me.BN_DGV.TabIndex = 103
        Me.BN_DGV.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(37, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Número total de elementos"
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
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
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar1
        '
        Me.mnuEditarEliminar1.Image = CType(resources.GetObject("mnuEditarEliminar1.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar1.Name = "mnuEditarEliminar1"
        Me.mnuEditarEliminar1.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarEliminar1.Tag = "Eliminar una línia{ES}Eliminar una linea"
        Me.mnuEditarEliminar1.Text = "Eliminar una línia"
        '
        'mnuEditarEliminarGrup
        '
        Me.mnuEditarEliminarGrup.Image = CType(resources.GetObject("mnuEditarEliminarGrup.Image"), System.Drawing.Image)
        Me.mnuEditarEliminarGrup.Name = "mnuEditarEliminarGrup"
        Me.mnuEditarEliminarGrup.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarEliminarGrup.Tag = "Eliminar un grup de línies{ES}Eliminar un grupo de lineas"
        Me.mnuEditarEliminarGrup.Text = "Eliminar un grup de línies"
        '
        'mnuEditarBloquejarUnBloc
        '
        Me.mnuEditarBloquejarUnBloc.Image = CType(resources.GetObject("mnuEditarBloquejarUnBloc.Image"), System.Drawing.Image)
        Me.mnuEditarBloquejarUnBloc.Name = "mnuEditarBloquejarUnBloc"
        Me.mnuEditarBloquejarUnBloc.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarBloquejarUnBloc.Text = "Bloquejar un bloc de línies"
        '
        'mnuEditarDesbloquejarUnBloc
        '
        Me.mnuEditarDesbloquejarUnBloc.Image = CType(resources.GetObject("mnuEditarDesbloquejarUnBloc.Image"), System.Drawing.Image)
        Me.mnuEditarDesbloquejarUnBloc.Name = "mnuEditarDesbloquejarUnBloc"
        Me.mnuEditarDesbloquejarUnBloc.Size = New System.Drawing.Size(270, 22)
        Me.mnuEditarDesbloquejarUnBloc.Text = "Desbloquejar un bloc de línies"
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(270, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'frmIvaRep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 443)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MinimumSize = New System.Drawing.Size(600, 300)
        Me.Name = "frmIvaRep"
        Me.Tag = "1600"
        Me.Text = "Registre d'Iva Repercutit"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminar1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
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
    Friend WithEvents mnuEditarEliminarGrup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistatRegistre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarBloquejarUnBloc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarDesbloquejarUnBloc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarOrdenar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuUtilitatsTraspàsSII As ToolStripMenuItem
    Friend WithEvents mnuUtilitatsOmplirDades As ToolStripMenuItem
End Class
