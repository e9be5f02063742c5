<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCCCarteraTria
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCCCarteraTria))
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarNou = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditarEliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLlistats5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsCobrament = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitats436 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitatsAgrupar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTraspàsPosterior = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRefrescar = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpFiltre = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboGerent = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comboAgent = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboGrup = New System.Windows.Forms.ComboBox()
        Me.chk436 = New System.Windows.Forms.CheckBox()
        Me.txtObservacionsFiltre = New System.Windows.Forms.TextBox()
        Me.lblFiltre4 = New System.Windows.Forms.Label()
        Me.comboSèrie = New System.Windows.Forms.ComboBox()
        Me.lblFiltre2 = New System.Windows.Forms.Label()
        Me.comboSituació = New System.Windows.Forms.ComboBox()
        Me.lblFiltre3 = New System.Windows.Forms.Label()
        Me.comboForPag = New System.Windows.Forms.ComboBox()
        Me.lblCompteDescripció = New System.Windows.Forms.Label()
        Me.btnTriaCompte = New System.Windows.Forms.Button()
        Me.txtClient = New System.Windows.Forms.TextBox()
        Me.lblFiltre5 = New System.Windows.Forms.Label()
        Me.lblFiltre1 = New System.Windows.Forms.Label()
        Me.grpOrdre = New System.Windows.Forms.GroupBox()
        Me.optOrdreDataFact = New System.Windows.Forms.RadioButton()
        Me.optOrdreImport = New System.Windows.Forms.RadioButton()
        Me.optOrdreClient = New System.Windows.Forms.RadioButton()
        Me.optOrdreVenciment = New System.Windows.Forms.RadioButton()
        Me.optOrdreNúmFac = New System.Windows.Forms.RadioButton()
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
        Me.btnSortir = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbtnNou = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEditar = New System.Windows.Forms.ToolStripButton()
        Me.tsbtnEliminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnAcceptar = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.grpFiltre.SuspendLayout()
        Me.grpOrdre.SuspendLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(5, 162)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 25
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(874, 362)
        Me.dgv1.TabIndex = 4
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditar, Me.mnuLlistats, Me.mnuUtilitats, Me.mnuRefrescar})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuEditar
        '
        Me.mnuEditar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditarNou, Me.mnuEditarModificar, Me.mnuEditarEliminar, Me.ToolStripSeparator1, Me.mnuSortir})
        Me.mnuEditar.Name = "mnuEditar"
        Me.mnuEditar.Size = New System.Drawing.Size(49, 20)
        Me.mnuEditar.Text = "Editar"
        '
        'mnuEditarNou
        '
        Me.mnuEditarNou.Image = CType(resources.GetObject("mnuEditarNou.Image"), System.Drawing.Image)
        Me.mnuEditarNou.Name = "mnuEditarNou"
        Me.mnuEditarNou.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarNou.Tag = "Nou{ES}Nuevo"
        Me.mnuEditarNou.Text = "Nou"
        '
        'mnuEditarModificar
        '
        Me.mnuEditarModificar.Image = CType(resources.GetObject("mnuEditarModificar.Image"), System.Drawing.Image)
        Me.mnuEditarModificar.Name = "mnuEditarModificar"
        Me.mnuEditarModificar.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarModificar.Text = "Modificar"
        '
        'mnuEditarEliminar
        '
        Me.mnuEditarEliminar.Image = CType(resources.GetObject("mnuEditarEliminar.Image"), System.Drawing.Image)
        Me.mnuEditarEliminar.Name = "mnuEditarEliminar"
        Me.mnuEditarEliminar.Size = New System.Drawing.Size(125, 22)
        Me.mnuEditarEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(122, 6)
        '
        'mnuSortir
        '
        Me.mnuSortir.Image = CType(resources.GetObject("mnuSortir.Image"), System.Drawing.Image)
        Me.mnuSortir.Name = "mnuSortir"
        Me.mnuSortir.Size = New System.Drawing.Size(125, 22)
        Me.mnuSortir.Tag = "1"
        Me.mnuSortir.Text = "&Sortir"
        '
        'mnuLlistats
        '
        Me.mnuLlistats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLlistats1, Me.mnuLlistats2, Me.mnuLlistats3, Me.mnuLlistats4, Me.mnuLlistats5})
        Me.mnuLlistats.Name = "mnuLlistats"
        Me.mnuLlistats.Size = New System.Drawing.Size(55, 20)
        Me.mnuLlistats.Tag = "Llistats{ES}Listados"
        Me.mnuLlistats.Text = "Llistats"
        '
        'mnuLlistats1
        '
        Me.mnuLlistats1.Name = "mnuLlistats1"
        Me.mnuLlistats1.Size = New System.Drawing.Size(319, 22)
        Me.mnuLlistats1.Tag = "Imprimir la informació en pantalla{ES}Imprimir la información en pantalla"
        Me.mnuLlistats1.Text = "Imprimir la informació en pantalla"
        '
        'mnuLlistats2
        '
        Me.mnuLlistats2.Name = "mnuLlistats2"
        Me.mnuLlistats2.Size = New System.Drawing.Size(319, 22)
        Me.mnuLlistats2.Tag = "Llistat d'efectes per client{ES}Listado de efectos por cliente"
        Me.mnuLlistats2.Text = "Llistat d'efectes per client"
        '
        'mnuLlistats3
        '
        Me.mnuLlistats3.Name = "mnuLlistats3"
        Me.mnuLlistats3.Size = New System.Drawing.Size(319, 22)
        Me.mnuLlistats3.Tag = "Previsió general de cobraments{ES}Previsión general de cobros"
        Me.mnuLlistats3.Text = "Previsió general de cobraments"
        '
        'mnuLlistats4
        '
        Me.mnuLlistats4.Name = "mnuLlistats4"
        Me.mnuLlistats4.Size = New System.Drawing.Size(319, 22)
        Me.mnuLlistats4.Tag = "Llistat de comprovació de saldos{ES}Listado de comprobación de saldos"
        Me.mnuLlistats4.Text = "Llistat de comprovació de saldos"
        '
        'mnuLlistats5
        '
        Me.mnuLlistats5.Name = "mnuLlistats5"
        Me.mnuLlistats5.Size = New System.Drawing.Size(319, 22)
        Me.mnuLlistats5.Tag = "Anàlisi del temps mig de cobrament per Client{ES}Análisis del tiempo medio de cob" & _
    "ro por cliente"
        Me.mnuLlistats5.Text = "Anàlisi del temps mig de cobrament per Client"
        '
        'mnuUtilitats
        '
        Me.mnuUtilitats.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilitatsCobrament, Me.mnuUtilitats436, Me.mnuUtilitatsAgrupar, Me.mnuTraspàsPosterior})
        Me.mnuUtilitats.Name = "mnuUtilitats"
        Me.mnuUtilitats.Size = New System.Drawing.Size(59, 20)
        Me.mnuUtilitats.Tag = "Utilitats{ES}Utilidades"
        Me.mnuUtilitats.Text = "Utilitats"
        '
        'mnuUtilitatsCobrament
        '
        Me.mnuUtilitatsCobrament.Name = "mnuUtilitatsCobrament"
        Me.mnuUtilitatsCobrament.Size = New System.Drawing.Size(376, 22)
        Me.mnuUtilitatsCobrament.Tag = "Iniciar el cobrament d'efectes pendents{ES}Iniciar el cobro de efectos pendientes"
        Me.mnuUtilitatsCobrament.Text = "Iniciar el cobrament d'efectes pendents"
        '
        'mnuUtilitats436
        '
        Me.mnuUtilitats436.Name = "mnuUtilitats436"
        Me.mnuUtilitats436.Size = New System.Drawing.Size(376, 22)
        Me.mnuUtilitats436.Tag = "Traspassar efectes a 'Clients de dubtós cobrament' (436...){ES}Traspasar efectos a" & _
    " 'Clientes de dudoso cobro' (436...)"
        Me.mnuUtilitats436.Text = "Traspassar efectes a 'Clients de dubtós cobrament' (436...)"
        '
        'mnuUtilitatsAgrupar
        '
        Me.mnuUtilitatsAgrupar.Name = "mnuUtilitatsAgrupar"
        Me.mnuUtilitatsAgrupar.Size = New System.Drawing.Size(376, 22)
        Me.mnuUtilitatsAgrupar.Tag = "Agrupar efectes pendents{ES}Agrupar efectos pendientes"
        Me.mnuUtilitatsAgrupar.Text = "Agrupar efectes pendents"
        '
        'mnuTraspàsPosterior
        '
        Me.mnuTraspàsPosterior.Name = "mnuTraspàsPosterior"
        Me.mnuTraspàsPosterior.Size = New System.Drawing.Size(376, 22)
        Me.mnuTraspàsPosterior.Tag = "Traspassar efectes a una altra comptabilitat{ES}Traspasar efectos a otra contabil" & _
    "idad"
        Me.mnuTraspàsPosterior.Text = "Traspassar efectes a una altra comptabilitat"
        '
        'mnuRefrescar
        '
        Me.mnuRefrescar.Image = My.Resources.Resources.Refrescar
        Me.mnuRefrescar.Name = "mnuRefrescar"
        Me.mnuRefrescar.Size = New System.Drawing.Size(83, 20)
        Me.mnuRefrescar.Text = "Refrescar"
        '
        'grpFiltre
        '
        Me.grpFiltre.Controls.Add(Me.Label3)
        Me.grpFiltre.Controls.Add(Me.comboGerent)
        Me.grpFiltre.Controls.Add(Me.Label2)
        Me.grpFiltre.Controls.Add(Me.comboAgent)
        Me.grpFiltre.Controls.Add(Me.Label1)
        Me.grpFiltre.Controls.Add(Me.comboGrup)
        Me.grpFiltre.Controls.Add(Me.chk436)
        Me.grpFiltre.Controls.Add(Me.txtObservacionsFiltre)
        Me.grpFiltre.Controls.Add(Me.lblFiltre4)
        Me.grpFiltre.Controls.Add(Me.comboSèrie)
        Me.grpFiltre.Controls.Add(Me.lblFiltre2)
        Me.grpFiltre.Controls.Add(Me.comboSituació)
        Me.grpFiltre.Controls.Add(Me.lblFiltre3)
        Me.grpFiltre.Controls.Add(Me.comboForPag)
        Me.grpFiltre.Controls.Add(Me.lblCompteDescripció)
        Me.grpFiltre.Controls.Add(Me.btnTriaCompte)
        Me.grpFiltre.Controls.Add(Me.txtClient)
        Me.grpFiltre.Controls.Add(Me.lblFiltre5)
        Me.grpFiltre.Controls.Add(Me.lblFiltre1)
        Me.grpFiltre.ForeColor = System.Drawing.Color.Navy
        Me.grpFiltre.Location = New System.Drawing.Point(105, 56)
        Me.grpFiltre.Name = "grpFiltre"
        Me.grpFiltre.Size = New System.Drawing.Size(759, 100)
        Me.grpFiltre.TabIndex = 5
        Me.grpFiltre.TabStop = False
        Me.grpFiltre.Tag = "3500.004"
        Me.grpFiltre.Text = "Filtre :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(444, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Tag = "Gerent{ES}Gerente"
        Me.Label3.Text = "Gerent"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboGerent
        '
        Me.comboGerent.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboGerent.FormattingEnabled = True
        Me.comboGerent.Location = New System.Drawing.Point(492, 77)
        Me.comboGerent.Name = "comboGerent"
        Me.comboGerent.Size = New System.Drawing.Size(156, 22)
        Me.comboGerent.TabIndex = 21
        Me.comboGerent.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(444, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Tag = "Agent{ES}Agente"
        Me.Label2.Text = "Agent"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboAgent
        '
        Me.comboAgent.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboAgent.FormattingEnabled = True
        Me.comboAgent.Location = New System.Drawing.Point(492, 55)
        Me.comboAgent.Name = "comboAgent"
        Me.comboAgent.Size = New System.Drawing.Size(250, 22)
        Me.comboAgent.TabIndex = 19
        Me.comboAgent.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(444, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Tag = "Grup{ES}Grupo"
        Me.Label1.Text = "Grup"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboGrup
        '
        Me.comboGrup.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboGrup.FormattingEnabled = True
        Me.comboGrup.Location = New System.Drawing.Point(492, 33)
        Me.comboGrup.Name = "comboGrup"
        Me.comboGrup.Size = New System.Drawing.Size(156, 22)
        Me.comboGrup.TabIndex = 17
        Me.comboGrup.TabStop = False
        '
        'chk436
        '
        Me.chk436.AutoSize = True
        Me.chk436.Location = New System.Drawing.Point(326, 35)
        Me.chk436.Name = "chk436"
        Me.chk436.Size = New System.Drawing.Size(68, 17)
        Me.chk436.TabIndex = 15
        Me.chk436.Text = "+436......"
        Me.chk436.UseVisualStyleBackColor = True
        '
        'txtObservacionsFiltre
        '
        Me.txtObservacionsFiltre.Location = New System.Drawing.Point(87, 77)
        Me.txtObservacionsFiltre.MaxLength = 60
        Me.txtObservacionsFiltre.Name = "txtObservacionsFiltre"
        Me.txtObservacionsFiltre.Size = New System.Drawing.Size(276, 20)
        Me.txtObservacionsFiltre.TabIndex = 14
        Me.txtObservacionsFiltre.TabStop = False
        '
        'lblFiltre4
        '
        Me.lblFiltre4.AutoSize = True
        Me.lblFiltre4.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre4.Location = New System.Drawing.Point(6, 80)
        Me.lblFiltre4.Name = "lblFiltre4"
        Me.lblFiltre4.Size = New System.Drawing.Size(72, 13)
        Me.lblFiltre4.TabIndex = 13
        Me.lblFiltre4.Tag = "82"
        Me.lblFiltre4.Text = "Observacions"
        Me.lblFiltre4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboSèrie
        '
        Me.comboSèrie.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSèrie.FormattingEnabled = True
        Me.comboSèrie.Location = New System.Drawing.Point(87, 11)
        Me.comboSèrie.Name = "comboSèrie"
        Me.comboSèrie.Size = New System.Drawing.Size(95, 22)
        Me.comboSèrie.TabIndex = 12
        Me.comboSèrie.TabStop = False
        '
        'lblFiltre2
        '
        Me.lblFiltre2.AutoSize = True
        Me.lblFiltre2.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre2.Location = New System.Drawing.Point(6, 36)
        Me.lblFiltre2.Name = "lblFiltre2"
        Me.lblFiltre2.Size = New System.Drawing.Size(45, 13)
        Me.lblFiltre2.TabIndex = 10
        Me.lblFiltre2.Tag = "83"
        Me.lblFiltre2.Text = "Situació"
        Me.lblFiltre2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboSituació
        '
        Me.comboSituació.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSituació.FormattingEnabled = True
        Me.comboSituació.Location = New System.Drawing.Point(87, 33)
        Me.comboSituació.Name = "comboSituació"
        Me.comboSituació.Size = New System.Drawing.Size(203, 22)
        Me.comboSituació.TabIndex = 11
        Me.comboSituació.TabStop = False
        '
        'lblFiltre3
        '
        Me.lblFiltre3.AutoSize = True
        Me.lblFiltre3.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre3.Location = New System.Drawing.Point(6, 58)
        Me.lblFiltre3.Name = "lblFiltre3"
        Me.lblFiltre3.Size = New System.Drawing.Size(75, 13)
        Me.lblFiltre3.TabIndex = 8
        Me.lblFiltre3.Tag = ""
        Me.lblFiltre3.Text = "Forma de pag."
        Me.lblFiltre3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboForPag
        '
        Me.comboForPag.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForPag.FormattingEnabled = True
        Me.comboForPag.Location = New System.Drawing.Point(87, 55)
        Me.comboForPag.Name = "comboForPag"
        Me.comboForPag.Size = New System.Drawing.Size(203, 22)
        Me.comboForPag.TabIndex = 9
        Me.comboForPag.TabStop = False
        '
        'lblCompteDescripció
        '
        Me.lblCompteDescripció.AutoSize = True
        Me.lblCompteDescripció.ForeColor = System.Drawing.Color.Navy
        Me.lblCompteDescripció.Location = New System.Drawing.Point(426, 14)
        Me.lblCompteDescripció.Name = "lblCompteDescripció"
        Me.lblCompteDescripció.Size = New System.Drawing.Size(24, 13)
        Me.lblCompteDescripció.TabIndex = 7
        Me.lblCompteDescripció.Tag = "113"
        Me.lblCompteDescripció.Text = "tots"
        '
        'btnTriaCompte
        '
        Me.btnTriaCompte.AutoSize = True
        Me.btnTriaCompte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTriaCompte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTriaCompte.Image = CType(resources.GetObject("btnTriaCompte.Image"), System.Drawing.Image)
        Me.btnTriaCompte.Location = New System.Drawing.Point(401, 9)
        Me.btnTriaCompte.Name = "btnTriaCompte"
        Me.btnTriaCompte.Size = New System.Drawing.Size(22, 22)
        Me.btnTriaCompte.TabIndex = 6
        Me.btnTriaCompte.TabStop = False
        Me.btnTriaCompte.UseVisualStyleBackColor = True
        '
        'txtClient
        '
        Me.txtClient.Location = New System.Drawing.Point(338, 11)
        Me.txtClient.MaxLength = 9
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(63, 20)
        Me.txtClient.TabIndex = 5
        Me.txtClient.TabStop = False
        '
        'lblFiltre5
        '
        Me.lblFiltre5.AutoSize = True
        Me.lblFiltre5.ForeColor = System.Drawing.Color.Navy
        Me.lblFiltre5.Location = New System.Drawing.Point(299, 14)
        Me.lblFiltre5.Name = "lblFiltre5"
        Me.lblFiltre5.Size = New System.Drawing.Size(33, 13)
        Me.lblFiltre5.TabIndex = 4
        Me.lblFiltre5.Tag = "42"
        Me.lblFiltre5.Text = "Client"
        Me.lblFiltre5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFiltre1
        '
        Me.lblFiltre1.AutoSize = True
        Me.lblFiltre1.Location = New System.Drawing.Point(6, 14)
        Me.lblFiltre1.Name = "lblFiltre1"
        Me.lblFiltre1.Size = New System.Drawing.Size(58, 13)
        Me.lblFiltre1.TabIndex = 1
        Me.lblFiltre1.Tag = "Sèrie Fact.{ES}Serie Fact."
        Me.lblFiltre1.Text = "Sèrie Fact."
        '
        'grpOrdre
        '
        Me.grpOrdre.Controls.Add(Me.optOrdreDataFact)
        Me.grpOrdre.Controls.Add(Me.optOrdreImport)
        Me.grpOrdre.Controls.Add(Me.optOrdreClient)
        Me.grpOrdre.Controls.Add(Me.optOrdreVenciment)
        Me.grpOrdre.Controls.Add(Me.optOrdreNúmFac)
        Me.grpOrdre.ForeColor = System.Drawing.Color.Navy
        Me.grpOrdre.Location = New System.Drawing.Point(0, 52)
        Me.grpOrdre.Name = "grpOrdre"
        Me.grpOrdre.Size = New System.Drawing.Size(99, 104)
        Me.grpOrdre.TabIndex = 6
        Me.grpOrdre.TabStop = False
        Me.grpOrdre.Tag = "23"
        Me.grpOrdre.Text = "Ordenació"
        '
        'optOrdreDataFact
        '
        Me.optOrdreDataFact.AutoSize = True
        Me.optOrdreDataFact.Location = New System.Drawing.Point(7, 80)
        Me.optOrdreDataFact.Name = "optOrdreDataFact"
        Me.optOrdreDataFact.Size = New System.Drawing.Size(75, 17)
        Me.optOrdreDataFact.TabIndex = 4
        Me.optOrdreDataFact.TabStop = True
        Me.optOrdreDataFact.Tag = "Data Fact.{ES}Fecha Fact."
        Me.optOrdreDataFact.Text = "Data Fact."
        Me.optOrdreDataFact.UseVisualStyleBackColor = True
        '
        'optOrdreImport
        '
        Me.optOrdreImport.AutoSize = True
        Me.optOrdreImport.Location = New System.Drawing.Point(7, 63)
        Me.optOrdreImport.Name = "optOrdreImport"
        Me.optOrdreImport.Size = New System.Drawing.Size(54, 17)
        Me.optOrdreImport.TabIndex = 3
        Me.optOrdreImport.TabStop = True
        Me.optOrdreImport.Tag = "11"
        Me.optOrdreImport.Text = "Import"
        Me.optOrdreImport.UseVisualStyleBackColor = True
        '
        'optOrdreClient
        '
        Me.optOrdreClient.AutoSize = True
        Me.optOrdreClient.Location = New System.Drawing.Point(7, 47)
        Me.optOrdreClient.Name = "optOrdreClient"
        Me.optOrdreClient.Size = New System.Drawing.Size(51, 17)
        Me.optOrdreClient.TabIndex = 2
        Me.optOrdreClient.TabStop = True
        Me.optOrdreClient.Tag = "42"
        Me.optOrdreClient.Text = "Client"
        Me.optOrdreClient.UseVisualStyleBackColor = True
        '
        'optOrdreVenciment
        '
        Me.optOrdreVenciment.AutoSize = True
        Me.optOrdreVenciment.Location = New System.Drawing.Point(7, 31)
        Me.optOrdreVenciment.Name = "optOrdreVenciment"
        Me.optOrdreVenciment.Size = New System.Drawing.Size(75, 17)
        Me.optOrdreVenciment.TabIndex = 1
        Me.optOrdreVenciment.TabStop = True
        Me.optOrdreVenciment.Tag = "80"
        Me.optOrdreVenciment.Text = "Venciment"
        Me.optOrdreVenciment.UseVisualStyleBackColor = True
        '
        'optOrdreNúmFac
        '
        Me.optOrdreNúmFac.AutoSize = True
        Me.optOrdreNúmFac.Location = New System.Drawing.Point(7, 14)
        Me.optOrdreNúmFac.Name = "optOrdreNúmFac"
        Me.optOrdreNúmFac.Size = New System.Drawing.Size(74, 17)
        Me.optOrdreNúmFac.TabIndex = 0
        Me.optOrdreNúmFac.TabStop = True
        Me.optOrdreNúmFac.Text = "Núm.Fact."
        Me.optOrdreNúmFac.UseVisualStyleBackColor = True
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(5, 531)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(257, 25)
        Me.BN_DGV.TabIndex = 110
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
        'btnSortir
        '
        Me.btnSortir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSortir.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnSortir.Location = New System.Drawing.Point(803, 525)
        Me.btnSortir.Name = "btnSortir"
        Me.btnSortir.Size = New System.Drawing.Size(76, 37)
        Me.btnSortir.TabIndex = 111
        Me.btnSortir.Tag = "1"
        Me.btnSortir.Text = "Sortir"
        Me.btnSortir.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNou, Me.tsbtnEditar, Me.tsbtnEliminar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.TabIndex = 112
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbtnNou
        '
        Me.tsbtnNou.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnNou.Image = CType(resources.GetObject("tsbtnNou.Image"), System.Drawing.Image)
        Me.tsbtnNou.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnNou.Name = "tsbtnNou"
        Me.tsbtnNou.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnNou.Text = "ToolStripButton1"
        '
        'tsbtnEditar
        '
        Me.tsbtnEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEditar.Image = CType(resources.GetObject("tsbtnEditar.Image"), System.Drawing.Image)
        Me.tsbtnEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEditar.Name = "tsbtnEditar"
        Me.tsbtnEditar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEditar.Text = "ToolStripButton1"
        '
        'tsbtnEliminar
        '
        Me.tsbtnEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnEliminar.Image = CType(resources.GetObject("tsbtnEliminar.Image"), System.Drawing.Image)
        Me.tsbtnEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnEliminar.Name = "tsbtnEliminar"
        Me.tsbtnEliminar.Size = New System.Drawing.Size(23, 22)
        Me.tsbtnEliminar.Text = "ToolStripButton1"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(491, 528)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(105, 20)
        Me.txtTotal.TabIndex = 113
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelar.Location = New System.Drawing.Point(638, 525)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(76, 37)
        Me.btnCancelar.TabIndex = 155
        Me.btnCancelar.Tag = "3"
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        Me.btnCancelar.Visible = False
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAcceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAcceptar.Location = New System.Drawing.Point(720, 525)
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.Size = New System.Drawing.Size(76, 37)
        Me.btnAcceptar.TabIndex = 154
        Me.btnAcceptar.Tag = "2"
        Me.btnAcceptar.Text = "Acceptar"
        Me.btnAcceptar.UseVisualStyleBackColor = False
        Me.btnAcceptar.Visible = False
        '
        'frmCCCarteraTria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAcceptar)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnSortir)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.grpOrdre)
        Me.Controls.Add(Me.grpFiltre)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmCCCarteraTria"
        Me.Tag = "Factures i efectes a cobrar{ES}Facturas y efectos a cobrar"
        Me.Text = "Factures i efectes a cobrar"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.grpFiltre.ResumeLayout(False)
        Me.grpFiltre.PerformLayout()
        Me.grpOrdre.ResumeLayout(False)
        Me.grpOrdre.PerformLayout()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarNou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditarEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRefrescar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpFiltre As System.Windows.Forms.GroupBox
    Friend WithEvents lblFiltre2 As System.Windows.Forms.Label
    Friend WithEvents comboSituació As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltre3 As System.Windows.Forms.Label
    Friend WithEvents comboForPag As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompteDescripció As System.Windows.Forms.Label
    Friend WithEvents btnTriaCompte As System.Windows.Forms.Button
    Friend WithEvents txtClient As System.Windows.Forms.TextBox
    Friend WithEvents lblFiltre5 As System.Windows.Forms.Label
    Friend WithEvents lblFiltre1 As System.Windows.Forms.Label
    Friend WithEvents grpOrdre As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdreDataFact As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdreImport As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdreClient As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdreVenciment As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdreNúmFac As System.Windows.Forms.RadioButton
    Friend WithEvents comboSèrie As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltre4 As System.Windows.Forms.Label
    Friend WithEvents txtObservacionsFiltre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboGerent As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboAgent As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboGrup As System.Windows.Forms.ComboBox
    Friend WithEvents chk436 As System.Windows.Forms.CheckBox
    Friend WithEvents BS_DGV As System.Windows.Forms.BindingSource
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
    Friend WithEvents btnSortir As System.Windows.Forms.Button
    Friend WithEvents mnuLlistats1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnNou As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEditar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuLlistats3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLlistats5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitatsCobrament As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitats436 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitatsAgrupar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTraspàsPosterior As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnAcceptar As System.Windows.Forms.Button
End Class
