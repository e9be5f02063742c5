<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIvaRepSiiExcel
    Inherits System.Windows.Forms.Form

    ' Elements de DGV
    Private mSelect As String
    ''' <summary>
    ''' Declared without New, so it stays Nothing until code outside InitializeComponent assigns an
    ''' adapter to it.
    ''' </summary>
    Private mGridAdapt As OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Also starts as Nothing, and BS_DGV gets no DataSource in InitializeComponent, so the grid
    ''' has no rows until a table is bound from elsewhere.
    ''' </summary>
    Private mGridTable As DataTable

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on the stored folder
    ''' work before any file has been saved.
    ''' </summary>
    Private mExcelCami As String = ""         ' Per a grabar el directori, i que quedi assignat per al proper excel que es vulgui obrir
    ''' <summary>
    ''' Declared without a size, so it stays Nothing until assigned; indexing it earlier throws.
    ''' </summary>
    Private mIvRPerc() As Single

    ''' <summary>
    ''' Both flags default to False, so a new form counts as neither loaded nor closing until other
    ''' code sets them.
    ''' </summary>
    Private mFormLoaded As Boolean
    Private mFormClosing As Boolean

    Private mTriaId As String
    ' Per a restaurar la posició del grid a refresh
    Private mDGV1_Fila As Integer
    ''' <summary>
    ''' Zero points at the leftmost grid column, which is also the default for Integer.
    ''' </summary>
    Private mDGV1_PrimeraColumnaVisible As Integer = 0

    ''' <summary>
    ''' Starts False, so default data is filled only after other code sets this flag to True.
    ''' </summary>
    Private mCalOmplirDadesDefecte As Boolean = False

    ''' <summary>
    ''' Controls exist only after InitializeComponent, so any setup added here must follow that
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as the container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and controls when
            ' disposing the component container throws.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIvaRepSiiExcel))
        Me.btnGenerarExcel = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grpMarcar = New System.Windows.Forms.GroupBox()
        Me.btnMarcarNoAplicable = New System.Windows.Forms.Button()
        Me.btnMarcarRefusat = New System.Windows.Forms.Button()
        Me.btnMarcarPendent = New System.Windows.Forms.Button()
        Me.btnMarcarProcessat = New System.Windows.Forms.Button()
        Me.lblProcésEnCurs = New System.Windows.Forms.Label()
        Me.btnSii = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optCSV = New System.Windows.Forms.RadioButton()
        Me.optXLS = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMarcar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGenerarExcel
        '
        Me.btnGenerarExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGenerarExcel.Image = CType(resources.GetObject("btnGenerarExcel.Image"), System.Drawing.Image)
        Me.btnGenerarExcel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnGenerarExcel.Location = New System.Drawing.Point(3, 16)
        Me.btnGenerarExcel.Name = "btnGenerarExcel"
        Me.btnGenerarExcel.Size = New System.Drawing.Size(81, 35)
        Me.btnGenerarExcel.TabIndex = 112
        Me.btnGenerarExcel.Text = "generar Excel"
        Me.btnGenerarExcel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnGenerarExcel.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(12, 8)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(860, 297)
        Me.dgv1.TabIndex = 111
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
        Me.BN_DGV.Location = New System.Drawing.Point(12, 335)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(225, 25)
        Me.BN_DGV.TabIndex = 110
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
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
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
        'grpMarcar
        '
        Me.grpMarcar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpMarcar.Controls.Add(Me.btnMarcarNoAplicable)
        Me.grpMarcar.Controls.Add(Me.btnMarcarRefusat)
        Me.grpMarcar.Controls.Add(Me.btnMarcarPendent)
        Me.grpMarcar.Controls.Add(Me.btnMarcarProcessat)
        Me.grpMarcar.Location = New System.Drawing.Point(500, 311)
        Me.grpMarcar.Name = "grpMarcar"
        Me.grpMarcar.Size = New System.Drawing.Size(377, 57)
        Me.grpMarcar.TabIndex = 113
        Me.grpMarcar.TabStop = False
        Me.grpMarcar.Tag = "1820.010"
        Me.grpMarcar.Text = "Actualitzar la situació SII de la selecció"
        '
        'btnMarcarNoAplicable
        '
        Me.btnMarcarNoAplicable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarcarNoAplicable.BackColor = System.Drawing.Color.Tan
        Me.btnMarcarNoAplicable.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnMarcarNoAplicable.Location = New System.Drawing.Point(280, 16)
        Me.btnMarcarNoAplicable.Name = "btnMarcarNoAplicable"
        Me.btnMarcarNoAplicable.Size = New System.Drawing.Size(86, 35)
        Me.btnMarcarNoAplicable.TabIndex = 113
        Me.btnMarcarNoAplicable.Tag = "1820.014"
        Me.btnMarcarNoAplicable.Text = """99"" No aplicable"
        Me.btnMarcarNoAplicable.UseVisualStyleBackColor = False
        '
        'btnMarcarRefusat
        '
        Me.btnMarcarRefusat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarcarRefusat.BackColor = System.Drawing.Color.Salmon
        Me.btnMarcarRefusat.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnMarcarRefusat.Location = New System.Drawing.Point(193, 16)
        Me.btnMarcarRefusat.Name = "btnMarcarRefusat"
        Me.btnMarcarRefusat.Size = New System.Drawing.Size(81, 35)
        Me.btnMarcarRefusat.TabIndex = 112
        Me.btnMarcarRefusat.Tag = "1820.013"
        Me.btnMarcarRefusat.Text = """00""   Refusat"
        Me.btnMarcarRefusat.UseVisualStyleBackColor = False
        '
        'btnMarcarPendent
        '
        Me.btnMarcarPendent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarcarPendent.BackColor = System.Drawing.Color.PeachPuff
        Me.btnMarcarPendent.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnMarcarPendent.Location = New System.Drawing.Point(100, 16)
        Me.btnMarcarPendent.Name = "btnMarcarPendent"
        Me.btnMarcarPendent.Size = New System.Drawing.Size(81, 35)
        Me.btnMarcarPendent.TabIndex = 111
        Me.btnMarcarPendent.Tag = "1820.012"
        Me.btnMarcarPendent.Text = """  ""    pendent"
        Me.btnMarcarPendent.UseVisualStyleBackColor = False
        '
        'btnMarcarProcessat
        '
        Me.btnMarcarProcessat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarcarProcessat.BackColor = System.Drawing.Color.GreenYellow
        Me.btnMarcarProcessat.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnMarcarProcessat.Location = New System.Drawing.Point(6, 16)
        Me.btnMarcarProcessat.Name = "btnMarcarProcessat"
        Me.btnMarcarProcessat.Size = New System.Drawing.Size(81, 35)
        Me.btnMarcarProcessat.TabIndex = 110
        Me.btnMarcarProcessat.Tag = "1820.011"
        Me.btnMarcarProcessat.Text = """11"" processat"
        Me.btnMarcarProcessat.UseVisualStyleBackColor = False
        '
        'lblProcésEnCurs
        '
        Me.lblProcésEnCurs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcésEnCurs.AutoSize = True
        Me.lblProcésEnCurs.ForeColor = System.Drawing.Color.Navy
        Me.lblProcésEnCurs.Location = New System.Drawing.Point(12, 308)
        Me.lblProcésEnCurs.Name = "lblProcésEnCurs"
        Me.lblProcésEnCurs.Size = New System.Drawing.Size(10, 13)
        Me.lblProcésEnCurs.TabIndex = 116
        Me.lblProcésEnCurs.Text = "-"
        '
        'btnSii
        '
        Me.btnSii.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSii.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnSii.Location = New System.Drawing.Point(409, 327)
        Me.btnSii.Name = "btnSii"
        Me.btnSii.Size = New System.Drawing.Size(81, 35)
        Me.btnSii.TabIndex = 117
        Me.btnSii.Text = "Enviar Sii"
        Me.btnSii.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.optCSV)
        Me.Panel1.Controls.Add(Me.optXLS)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnGenerarExcel)
        Me.Panel1.Location = New System.Drawing.Point(254, 309)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(146, 59)
        Me.Panel1.TabIndex = 118
        '
        'optCSV
        '
        Me.optCSV.AutoSize = True
        Me.optCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCSV.Location = New System.Drawing.Point(87, 34)
        Me.optCSV.Name = "optCSV"
        Me.optCSV.Size = New System.Drawing.Size(49, 17)
        Me.optCSV.TabIndex = 115
        Me.optCSV.Text = ".csv"
        Me.optCSV.UseVisualStyleBackColor = True
        '
        'optXLS
        '
        Me.optXLS.AutoSize = True
        Me.optXLS.Checked = True
        Me.optXLS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optXLS.Location = New System.Drawing.Point(87, 19)
        Me.optXLS.Name = "optXLS"
        Me.optXLS.Size = New System.Drawing.Size(44, 17)
        Me.optXLS.TabIndex = 114
        Me.optXLS.TabStop = True
        Me.optXLS.Text = ".xls"
        Me.optXLS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(90, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 113
        Me.Label1.Tag = "format{ES}formato"
        Me.Label1.Text = "format"
        '
        'frmIvaRepSiiExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 369)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSii)
        Me.Controls.Add(Me.lblProcésEnCurs)
        Me.Controls.Add(Me.grpMarcar)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.BN_DGV)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 400)
        Me.Name = "frmIvaRepSiiExcel"
        Me.Tag = "1820.002"
        Me.Text = "Confecció del document Excel de traspàs SII"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMarcar.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Handlers attach through Handles clauses on these WithEvents fields, so renaming a control
    ''' field also breaks its handlers.
    ''' </summary>
    Friend WithEvents btnGenerarExcel As System.Windows.Forms.Button
    ''' <summary>
    ''' AllowUserToAddRows and AllowUserToDeleteRows are False in InitializeComponent, so the grid
    ''' itself cannot add or delete rows.
    ''' </summary>
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' AutoSize is False and Dock is None, so the navigator keeps its fixed 225 by 25 size and
    ''' stays anchored at the bottom left.
    ''' </summary>
    Friend WithEvents BN_DGV As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' At run time the navigator rewrites this label with the row count of its bound source.
    ''' </summary>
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
    ''' <summary>
    ''' Created with the components container, so Dispose releases it when it disposes that
    ''' container.
    ''' </summary>
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The buttons run left to right by X position: processat at 6, pendent at 100, refusat at 193
    ''' and no aplicable at 280.
    ''' </summary>
    Friend WithEvents grpMarcar As System.Windows.Forms.GroupBox
    Friend WithEvents btnMarcarPendent As System.Windows.Forms.Button
    Friend WithEvents btnMarcarProcessat As System.Windows.Forms.Button
    Friend WithEvents btnMarcarNoAplicable As System.Windows.Forms.Button
    Friend WithEvents btnMarcarRefusat As System.Windows.Forms.Button
    Friend WithEvents lblProcésEnCurs As System.Windows.Forms.Label
    ''' <summary>
    ''' Placed directly on the form, outside both grpMarcar and Panel1.
    ''' </summary>
    Friend WithEvents btnSii As System.Windows.Forms.Button
    ''' <summary>
    ''' Holding optCSV and optXLS in one panel makes the two radio buttons a group of their own.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optCSV As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Starts checked in InitializeComponent, so with optCSV in the same panel exactly one format
    ''' is always selected.
    ''' </summary>
    Friend WithEvents optXLS As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
