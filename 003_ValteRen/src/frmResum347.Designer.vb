Partial Class frmResum347
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResum347))
        Me.grpOrigen = New System.Windows.Forms.GroupBox()
        Me.grpSeleccio = New System.Windows.Forms.GroupBox()
        Me.optProveidor = New System.Windows.Forms.RadioButton()
        Me.optClient = New System.Windows.Forms.RadioButton()
        Me.chkNIF = New System.Windows.Forms.CheckBox()
        Me.txtNIF = New System.Windows.Forms.TextBox()
        Me.lblArxiuActual = New System.Windows.Forms.Label()
        Me.lblMesosActual = New System.Windows.Forms.Label()
        Me.lblArxiuAnterior = New System.Windows.Forms.Label()
        Me.lblMesosAnterior = New System.Windows.Forms.Label()
        Me.txtImportMinim = New System.Windows.Forms.TextBox()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optComptes = New System.Windows.Forms.RadioButton()
        Me.optIVA2 = New System.Windows.Forms.RadioButton()
        Me.optIVA = New System.Windows.Forms.RadioButton()
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.lblProces = New System.Windows.Forms.Label()
        Me.grpComptes = New System.Windows.Forms.GroupBox()
        Me.ListComptes = New System.Windows.Forms.ListBox()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.grpOrdenar = New System.Windows.Forms.GroupBox()
        Me.optOrdenarImport = New System.Windows.Forms.RadioButton()
        Me.optOrdenarNifNomClave = New System.Windows.Forms.RadioButton()
        Me.optOrdenarNomClaveNif = New System.Windows.Forms.RadioButton()
        Me.optOrdenarClaveNomNif = New System.Windows.Forms.RadioButton()
        Me.grpImpressio = New System.Windows.Forms.GroupBox()
        Me.btnLlistar = New System.Windows.Forms.Button()
        Me.optImprimirTots = New System.Windows.Forms.RadioButton()
        Me.optImprimirSuperiors = New System.Windows.Forms.RadioButton()
        Me.grpCarta = New System.Windows.Forms.GroupBox()
        Me.btnSelCartaGrans = New System.Windows.Forms.Button()
        Me.btnSelCartaCap = New System.Windows.Forms.Button()
        Me.btnSelCartaTots = New System.Windows.Forms.Button()
        Me.btnLlistarCarta = New System.Windows.Forms.Button()
        Me.btnEditarCarta = New System.Windows.Forms.Button()
        Me.dtpDataCarta = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comboIdioma = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.txtTotalGrans = New System.Windows.Forms.TextBox()
        Me.txtTotalPetits = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblGrans = New System.Windows.Forms.Label()
        Me.lblPetits = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblQuantsGrans = New System.Windows.Forms.Label()
        Me.lblQuantsPetits = New System.Windows.Forms.Label()
        Me.lblQuants = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BS_DGV = New System.Windows.Forms.BindingSource(Me.components)
        Me.grpExportar = New System.Windows.Forms.GroupBox()
        Me.txtTelefon = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPersona = New System.Windows.Forms.TextBox()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.grpOrigen.SuspendLayout()
        Me.grpSeleccio.SuspendLayout()
        Me.grpComptes.SuspendLayout()
        Me.grpOrdenar.SuspendLayout()
        Me.grpImpressio.SuspendLayout()
        Me.grpCarta.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BN_DGV.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpExportar.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOrigen
        '
        Me.grpOrigen.Controls.Add(Me.grpSeleccio)
        Me.grpOrigen.Controls.Add(Me.lblArxiuActual)
        Me.grpOrigen.Controls.Add(Me.lblMesosActual)
        Me.grpOrigen.Controls.Add(Me.lblArxiuAnterior)
        Me.grpOrigen.Controls.Add(Me.lblMesosAnterior)
        Me.grpOrigen.Controls.Add(Me.txtImportMinim)
        Me.grpOrigen.Controls.Add(Me.lblMoneda)
        Me.grpOrigen.Controls.Add(Me.Label1)
        Me.grpOrigen.Controls.Add(Me.optComptes)
        Me.grpOrigen.Controls.Add(Me.optIVA2)
        Me.grpOrigen.Controls.Add(Me.optIVA)
        Me.grpOrigen.Location = New System.Drawing.Point(0, 0)
        Me.grpOrigen.Name = "grpOrigen"
        Me.grpOrigen.Size = New System.Drawing.Size(261, 187)
        Me.grpOrigen.TabIndex = 0
        Me.grpOrigen.TabStop = False
        Me.grpOrigen.Tag = "1039.1"
        Me.grpOrigen.Text = "Origen de les dades :"
        '
        'grpSeleccio
        '
        Me.grpSeleccio.Controls.Add(Me.optProveidor)
        Me.grpSeleccio.Controls.Add(Me.optClient)
        Me.grpSeleccio.Controls.Add(Me.chkNIF)
        Me.grpSeleccio.Controls.Add(Me.txtNIF)
        Me.grpSeleccio.Location = New System.Drawing.Point(25, 31)
        Me.grpSeleccio.Name = "grpSeleccio"
        Me.grpSeleccio.Size = New System.Drawing.Size(212, 57)
        Me.grpSeleccio.TabIndex = 10
        Me.grpSeleccio.TabStop = False
        Me.grpSeleccio.Tag = "grpSeleccio"
        '
        'optProveidor
        '
        Me.optProveidor.AutoSize = True
        Me.optProveidor.Enabled = False
        Me.optProveidor.Location = New System.Drawing.Point(103, 34)
        Me.optProveidor.Name = "optProveidor"
        Me.optProveidor.Size = New System.Drawing.Size(72, 17)
        Me.optProveidor.TabIndex = 8
        Me.optProveidor.Tag = "Proveïdor{ES}Proveedor"
        Me.optProveidor.Text = "Proveïdor"
        Me.optProveidor.UseVisualStyleBackColor = True
        '
        'optClient
        '
        Me.optClient.AutoSize = True
        Me.optClient.Checked = True
        Me.optClient.Enabled = False
        Me.optClient.Location = New System.Drawing.Point(46, 34)
        Me.optClient.Name = "optClient"
        Me.optClient.Size = New System.Drawing.Size(51, 17)
        Me.optClient.TabIndex = 7
        Me.optClient.TabStop = True
        Me.optClient.Tag = "Client{ES}Cliente"
        Me.optClient.Text = "Client"
        Me.optClient.UseVisualStyleBackColor = True
        '
        'chkNIF
        '
        Me.chkNIF.AutoSize = True
        Me.chkNIF.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNIF.Location = New System.Drawing.Point(15, 11)
        Me.chkNIF.Name = "chkNIF"
        Me.chkNIF.Size = New System.Drawing.Size(43, 17)
        Me.chkNIF.TabIndex = 6
        Me.chkNIF.Tag = ""
        Me.chkNIF.Text = "NIF"
        Me.chkNIF.UseVisualStyleBackColor = True
        '
        'txtNIF
        '
        Me.txtNIF.Location = New System.Drawing.Point(76, 9)
        Me.txtNIF.MaxLength = 20
        Me.txtNIF.Name = "txtNIF"
        Me.txtNIF.ReadOnly = True
        Me.txtNIF.Size = New System.Drawing.Size(130, 20)
        Me.txtNIF.TabIndex = 5
        '
        'lblArxiuActual
        '
        Me.lblArxiuActual.Location = New System.Drawing.Point(125, 169)
        Me.lblArxiuActual.Name = "lblArxiuActual"
        Me.lblArxiuActual.Size = New System.Drawing.Size(131, 13)
        Me.lblArxiuActual.TabIndex = 9
        Me.lblArxiuActual.Tag = ""
        Me.lblArxiuActual.Text = "ArxiuActual"
        '
        'lblMesosActual
        '
        Me.lblMesosActual.Location = New System.Drawing.Point(2, 169)
        Me.lblMesosActual.Name = "lblMesosActual"
        Me.lblMesosActual.Size = New System.Drawing.Size(122, 13)
        Me.lblMesosActual.TabIndex = 8
        Me.lblMesosActual.Tag = ""
        Me.lblMesosActual.Text = "Gener-Desembre:"
        '
        'lblArxiuAnterior
        '
        Me.lblArxiuAnterior.Location = New System.Drawing.Point(125, 153)
        Me.lblArxiuAnterior.Name = "lblArxiuAnterior"
        Me.lblArxiuAnterior.Size = New System.Drawing.Size(133, 13)
        Me.lblArxiuAnterior.TabIndex = 7
        Me.lblArxiuAnterior.Tag = ""
        Me.lblArxiuAnterior.Text = "ArxiuAnterior"
        '
        'lblMesosAnterior
        '
        Me.lblMesosAnterior.Location = New System.Drawing.Point(2, 153)
        Me.lblMesosAnterior.Name = "lblMesosAnterior"
        Me.lblMesosAnterior.Size = New System.Drawing.Size(122, 13)
        Me.lblMesosAnterior.TabIndex = 6
        Me.lblMesosAnterior.Tag = ""
        Me.lblMesosAnterior.Text = "Gener-Desembre:"
        '
        'txtImportMinim
        '
        Me.txtImportMinim.Location = New System.Drawing.Point(151, 130)
        Me.txtImportMinim.Name = "txtImportMinim"
        Me.txtImportMinim.Size = New System.Drawing.Size(86, 20)
        Me.txtImportMinim.TabIndex = 4
        '
        'lblMoneda
        '
        Me.lblMoneda.AutoSize = True
        Me.lblMoneda.Location = New System.Drawing.Point(238, 131)
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.Size = New System.Drawing.Size(13, 13)
        Me.lblMoneda.TabIndex = 5
        Me.lblMoneda.Text = "$"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Tag = "1039.103"
        Me.Label1.Text = "Import mínim acumulat :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'optComptes
        '
        Me.optComptes.AutoSize = True
        Me.optComptes.ForeColor = System.Drawing.Color.Navy
        Me.optComptes.Location = New System.Drawing.Point(5, 112)
        Me.optComptes.Name = "optComptes"
        Me.optComptes.Size = New System.Drawing.Size(241, 17)
        Me.optComptes.TabIndex = 2
        Me.optComptes.TabStop = True
        Me.optComptes.Tag = "1039.102"
        Me.optComptes.Text = "Acumulats Deure o Haver del Pla de Comptes"
        Me.optComptes.UseVisualStyleBackColor = True
        '
        'optIVA2
        '
        Me.optIVA2.AutoSize = True
        Me.optIVA2.ForeColor = System.Drawing.Color.Navy
        Me.optIVA2.Location = New System.Drawing.Point(5, 94)
        Me.optIVA2.Name = "optIVA2"
        Me.optIVA2.Size = New System.Drawing.Size(185, 17)
        Me.optIVA2.TabIndex = 1
        Me.optIVA2.TabStop = True
        Me.optIVA2.Tag = "1039.101"
        Me.optIVA2.Text = "Registres d'IVA # per data factura"
        Me.optIVA2.UseVisualStyleBackColor = True
        '
        'optIVA
        '
        Me.optIVA.AutoSize = True
        Me.optIVA.ForeColor = System.Drawing.Color.Navy
        Me.optIVA.Location = New System.Drawing.Point(5, 16)
        Me.optIVA.Name = "optIVA"
        Me.optIVA.Size = New System.Drawing.Size(92, 17)
        Me.optIVA.TabIndex = 0
        Me.optIVA.TabStop = True
        Me.optIVA.Tag = "6110.01"
        Me.optIVA.Text = "Registre d'IVA"
        Me.optIVA.UseVisualStyleBackColor = True
        '
        'btnContinuar
        '
        Me.btnContinuar.BackColor = System.Drawing.Color.PaleGreen
        Me.btnContinuar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuar.Location = New System.Drawing.Point(6, 193)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(100, 35)
        Me.btnContinuar.TabIndex = 1
        Me.btnContinuar.Tag = "202"
        Me.btnContinuar.Text = "Continuar"
        Me.btnContinuar.UseVisualStyleBackColor = False
        '
        'lblProces
        '
        Me.lblProces.BackColor = System.Drawing.Color.PaleGreen
        Me.lblProces.Location = New System.Drawing.Point(114, 213)
        Me.lblProces.Name = "lblProces"
        Me.lblProces.Size = New System.Drawing.Size(396, 14)
        Me.lblProces.TabIndex = 2
        '
        'grpComptes
        '
        Me.grpComptes.Controls.Add(Me.ListComptes)
        Me.grpComptes.Controls.Add(Me.btnModificar)
        Me.grpComptes.Location = New System.Drawing.Point(262, 1)
        Me.grpComptes.Name = "grpComptes"
        Me.grpComptes.Size = New System.Drawing.Size(254, 186)
        Me.grpComptes.TabIndex = 3
        Me.grpComptes.TabStop = False
        '
        'ListComptes
        '
        Me.ListComptes.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListComptes.FormattingEnabled = True
        Me.ListComptes.ItemHeight = 15
        Me.ListComptes.Location = New System.Drawing.Point(9, 4)
        Me.ListComptes.Name = "ListComptes"
        Me.ListComptes.Size = New System.Drawing.Size(239, 124)
        Me.ListComptes.TabIndex = 2
        '
        'btnModificar
        '
        Me.btnModificar.BackColor = System.Drawing.Color.PeachPuff
        Me.btnModificar.Location = New System.Drawing.Point(9, 129)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(66, 19)
        Me.btnModificar.TabIndex = 1
        Me.btnModificar.Tag = "5.011"
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnModificar.UseVisualStyleBackColor = False
        '
        'grpOrdenar
        '
        Me.grpOrdenar.Controls.Add(Me.optOrdenarImport)
        Me.grpOrdenar.Controls.Add(Me.optOrdenarNifNomClave)
        Me.grpOrdenar.Controls.Add(Me.optOrdenarNomClaveNif)
        Me.grpOrdenar.Controls.Add(Me.optOrdenarClaveNomNif)
        Me.grpOrdenar.Enabled = False
        Me.grpOrdenar.Location = New System.Drawing.Point(516, 1)
        Me.grpOrdenar.Name = "grpOrdenar"
        Me.grpOrdenar.Size = New System.Drawing.Size(172, 83)
        Me.grpOrdenar.TabIndex = 4
        Me.grpOrdenar.TabStop = False
        Me.grpOrdenar.Tag = "23"
        Me.grpOrdenar.Text = "Ordenació"
        '
        'optOrdenarImport
        '
        Me.optOrdenarImport.AutoSize = True
        Me.optOrdenarImport.ForeColor = System.Drawing.Color.Navy
        Me.optOrdenarImport.Location = New System.Drawing.Point(3, 62)
        Me.optOrdenarImport.Name = "optOrdenarImport"
        Me.optOrdenarImport.Size = New System.Drawing.Size(54, 17)
        Me.optOrdenarImport.TabIndex = 3
        Me.optOrdenarImport.Tag = "11"
        Me.optOrdenarImport.Text = "Import"
        Me.optOrdenarImport.UseVisualStyleBackColor = True
        '
        'optOrdenarNifNomClave
        '
        Me.optOrdenarNifNomClave.AutoSize = True
        Me.optOrdenarNifNomClave.ForeColor = System.Drawing.Color.Navy
        Me.optOrdenarNifNomClave.Location = New System.Drawing.Point(3, 46)
        Me.optOrdenarNifNomClave.Name = "optOrdenarNifNomClave"
        Me.optOrdenarNifNomClave.Size = New System.Drawing.Size(99, 17)
        Me.optOrdenarNifNomClave.TabIndex = 2
        Me.optOrdenarNifNomClave.Tag = "1039.123"
        Me.optOrdenarNifNomClave.Text = "Nif, Nom, Clave"
        Me.optOrdenarNifNomClave.UseVisualStyleBackColor = True
        '
        'optOrdenarNomClaveNif
        '
        Me.optOrdenarNomClaveNif.AutoSize = True
        Me.optOrdenarNomClaveNif.ForeColor = System.Drawing.Color.Navy
        Me.optOrdenarNomClaveNif.Location = New System.Drawing.Point(3, 30)
        Me.optOrdenarNomClaveNif.Name = "optOrdenarNomClaveNif"
        Me.optOrdenarNomClaveNif.Size = New System.Drawing.Size(99, 17)
        Me.optOrdenarNomClaveNif.TabIndex = 1
        Me.optOrdenarNomClaveNif.Tag = "1039.122"
        Me.optOrdenarNomClaveNif.Text = "Nom, Clave, Nif"
        Me.optOrdenarNomClaveNif.UseVisualStyleBackColor = True
        '
        'optOrdenarClaveNomNif
        '
        Me.optOrdenarClaveNomNif.AutoSize = True
        Me.optOrdenarClaveNomNif.Checked = True
        Me.optOrdenarClaveNomNif.ForeColor = System.Drawing.Color.Navy
        Me.optOrdenarClaveNomNif.Location = New System.Drawing.Point(3, 14)
        Me.optOrdenarClaveNomNif.Name = "optOrdenarClaveNomNif"
        Me.optOrdenarClaveNomNif.Size = New System.Drawing.Size(99, 17)
        Me.optOrdenarClaveNomNif.TabIndex = 0
        Me.optOrdenarClaveNomNif.TabStop = True
        Me.optOrdenarClaveNomNif.Tag = "1039.121"
        Me.optOrdenarClaveNomNif.Text = "Clave, Nom, Nif"
        Me.optOrdenarClaveNomNif.UseVisualStyleBackColor = True
        '
        'grpImpressio
        '
        Me.grpImpressio.Controls.Add(Me.btnLlistar)
        Me.grpImpressio.Controls.Add(Me.optImprimirTots)
        Me.grpImpressio.Controls.Add(Me.optImprimirSuperiors)
        Me.grpImpressio.Location = New System.Drawing.Point(516, 81)
        Me.grpImpressio.Name = "grpImpressio"
        Me.grpImpressio.Size = New System.Drawing.Size(173, 85)
        Me.grpImpressio.TabIndex = 5
        Me.grpImpressio.TabStop = False
        Me.grpImpressio.Tag = "24"
        Me.grpImpressio.Text = "Imprimir"
        '
        'btnLlistar
        '
        Me.btnLlistar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistar.Location = New System.Drawing.Point(121, 7)
        Me.btnLlistar.Name = "btnLlistar"
        Me.btnLlistar.Size = New System.Drawing.Size(49, 35)
        Me.btnLlistar.TabIndex = 2
        Me.btnLlistar.Tag = "24.001"
        Me.btnLlistar.Text = "Vista prèvia"
        Me.btnLlistar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLlistar.UseVisualStyleBackColor = False
        '
        'optImprimirTots
        '
        Me.optImprimirTots.AutoSize = True
        Me.optImprimirTots.ForeColor = System.Drawing.Color.Navy
        Me.optImprimirTots.Location = New System.Drawing.Point(3, 57)
        Me.optImprimirTots.Name = "optImprimirTots"
        Me.optImprimirTots.Size = New System.Drawing.Size(104, 17)
        Me.optImprimirTots.TabIndex = 1
        Me.optImprimirTots.Tag = "1039.132"
        Me.optImprimirTots.Text = "Tots els registres"
        Me.optImprimirTots.UseVisualStyleBackColor = True
        '
        'optImprimirSuperiors
        '
        Me.optImprimirSuperiors.Checked = True
        Me.optImprimirSuperiors.ForeColor = System.Drawing.Color.Navy
        Me.optImprimirSuperiors.Location = New System.Drawing.Point(3, 22)
        Me.optImprimirSuperiors.Name = "optImprimirSuperiors"
        Me.optImprimirSuperiors.Size = New System.Drawing.Size(111, 30)
        Me.optImprimirSuperiors.TabIndex = 0
        Me.optImprimirSuperiors.TabStop = True
        Me.optImprimirSuperiors.Tag = "1039.131"
        Me.optImprimirSuperiors.Text = "Només imports superiors al mínim"
        Me.optImprimirSuperiors.UseVisualStyleBackColor = True
        '
        'grpCarta
        '
        Me.grpCarta.Controls.Add(Me.btnSelCartaGrans)
        Me.grpCarta.Controls.Add(Me.btnSelCartaCap)
        Me.grpCarta.Controls.Add(Me.btnSelCartaTots)
        Me.grpCarta.Controls.Add(Me.btnLlistarCarta)
        Me.grpCarta.Controls.Add(Me.btnEditarCarta)
        Me.grpCarta.Controls.Add(Me.dtpDataCarta)
        Me.grpCarta.Controls.Add(Me.Label3)
        Me.grpCarta.Controls.Add(Me.comboIdioma)
        Me.grpCarta.Controls.Add(Me.Label2)
        Me.grpCarta.Location = New System.Drawing.Point(690, 1)
        Me.grpCarta.Name = "grpCarta"
        Me.grpCarta.Size = New System.Drawing.Size(194, 165)
        Me.grpCarta.TabIndex = 6
        Me.grpCarta.TabStop = False
        Me.grpCarta.Tag = "1039.16"
        Me.grpCarta.Text = "Carta de notificació"
        '
        'btnSelCartaGrans
        '
        Me.btnSelCartaGrans.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelCartaGrans.Location = New System.Drawing.Point(5, 134)
        Me.btnSelCartaGrans.Name = "btnSelCartaGrans"
        Me.btnSelCartaGrans.Size = New System.Drawing.Size(108, 19)
        Me.btnSelCartaGrans.TabIndex = 8
        Me.btnSelCartaGrans.Tag = ""
        Me.btnSelCartaGrans.Text = "sel. > ##"
        Me.btnSelCartaGrans.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelCartaGrans.UseVisualStyleBackColor = False
        '
        'btnSelCartaCap
        '
        Me.btnSelCartaCap.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelCartaCap.Location = New System.Drawing.Point(5, 113)
        Me.btnSelCartaCap.Name = "btnSelCartaCap"
        Me.btnSelCartaCap.Size = New System.Drawing.Size(108, 19)
        Me.btnSelCartaCap.TabIndex = 7
        Me.btnSelCartaCap.Tag = "1039.162"
        Me.btnSelCartaCap.Text = "selec. CAP"
        Me.btnSelCartaCap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelCartaCap.UseVisualStyleBackColor = False
        '
        'btnSelCartaTots
        '
        Me.btnSelCartaTots.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelCartaTots.Location = New System.Drawing.Point(5, 92)
        Me.btnSelCartaTots.Name = "btnSelCartaTots"
        Me.btnSelCartaTots.Size = New System.Drawing.Size(108, 19)
        Me.btnSelCartaTots.TabIndex = 6
        Me.btnSelCartaTots.Tag = "1039.161"
        Me.btnSelCartaTots.Text = "selec. TOTS"
        Me.btnSelCartaTots.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelCartaTots.UseVisualStyleBackColor = False
        '
        'btnLlistarCarta
        '
        Me.btnLlistarCarta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLlistarCarta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLlistarCarta.Location = New System.Drawing.Point(139, 87)
        Me.btnLlistarCarta.Name = "btnLlistarCarta"
        Me.btnLlistarCarta.Size = New System.Drawing.Size(49, 35)
        Me.btnLlistarCarta.TabIndex = 5
        Me.btnLlistarCarta.Tag = "24.001"
        Me.btnLlistarCarta.Text = "Vista prèvia"
        Me.btnLlistarCarta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLlistarCarta.UseVisualStyleBackColor = False
        '
        'btnEditarCarta
        '
        Me.btnEditarCarta.BackColor = System.Drawing.Color.PeachPuff
        Me.btnEditarCarta.Location = New System.Drawing.Point(13, 61)
        Me.btnEditarCarta.Name = "btnEditarCarta"
        Me.btnEditarCarta.Size = New System.Drawing.Size(80, 26)
        Me.btnEditarCarta.TabIndex = 4
        Me.btnEditarCarta.Tag = "1039.402"
        Me.btnEditarCarta.Text = "Editar Carta"
        Me.btnEditarCarta.UseVisualStyleBackColor = False
        '
        'dtpDataCarta
        '
        Me.dtpDataCarta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataCarta.Location = New System.Drawing.Point(67, 35)
        Me.dtpDataCarta.Name = "dtpDataCarta"
        Me.dtpDataCarta.Size = New System.Drawing.Size(87, 20)
        Me.dtpDataCarta.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(10, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Tag = "8"
        Me.Label3.Text = "Data"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'comboIdioma
        '
        Me.comboIdioma.FormattingEnabled = True
        Me.comboIdioma.Items.AddRange(New Object() {"CA - Català", "ES - Español"})
        Me.comboIdioma.Location = New System.Drawing.Point(67, 14)
        Me.comboIdioma.Name = "comboIdioma"
        Me.comboIdioma.Size = New System.Drawing.Size(106, 21)
        Me.comboIdioma.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(10, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Tag = "6111"
        Me.Label2.Text = "Idioma"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgv1
        '
        Me.dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Location = New System.Drawing.Point(1, 234)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.RowHeadersWidth = 22
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.Size = New System.Drawing.Size(883, 340)
        Me.dgv1.TabIndex = 7
        '
        'BN_DGV
        '
        Me.BN_DGV.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BN_DGV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BN_DGV.CountItem = Me.BindingNavigatorCountItem
        Me.BN_DGV.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BN_DGV.Dock = System.Windows.Forms.DockStyle.None
        Me.BN_DGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem})
        Me.BN_DGV.Location = New System.Drawing.Point(1, 600)
        Me.BN_DGV.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BN_DGV.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BN_DGV.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BN_DGV.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BN_DGV.Name = "BN_DGV"
        Me.BN_DGV.PositionItem = Me.BindingNavigatorPositionItem
        Me.BN_DGV.Size = New System.Drawing.Size(257, 25)
        Me.BN_DGV.TabIndex = 122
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
        'txtTotalGrans
        '
        Me.txtTotalGrans.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalGrans.Location = New System.Drawing.Point(68, 0)
        Me.txtTotalGrans.Name = "txtTotalGrans"
        Me.txtTotalGrans.Size = New System.Drawing.Size(86, 20)
        Me.txtTotalGrans.TabIndex = 124
        Me.txtTotalGrans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalPetits
        '
        Me.txtTotalPetits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalPetits.BackColor = System.Drawing.Color.PeachPuff
        Me.txtTotalPetits.Location = New System.Drawing.Point(68, 21)
        Me.txtTotalPetits.Name = "txtTotalPetits"
        Me.txtTotalPetits.Size = New System.Drawing.Size(86, 20)
        Me.txtTotalPetits.TabIndex = 125
        Me.txtTotalPetits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(68, 41)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(86, 20)
        Me.txtTotal.TabIndex = 126
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrans
        '
        Me.lblGrans.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGrans.AutoSize = True
        Me.lblGrans.Location = New System.Drawing.Point(160, 4)
        Me.lblGrans.Name = "lblGrans"
        Me.lblGrans.Size = New System.Drawing.Size(10, 13)
        Me.lblGrans.TabIndex = 127
        Me.lblGrans.Text = "-"
        '
        'lblPetits
        '
        Me.lblPetits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPetits.AutoSize = True
        Me.lblPetits.Location = New System.Drawing.Point(160, 24)
        Me.lblPetits.Name = "lblPetits"
        Me.lblPetits.Size = New System.Drawing.Size(10, 13)
        Me.lblPetits.TabIndex = 128
        Me.lblPetits.Text = "-"
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(160, 44)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblTotal.TabIndex = 129
        Me.lblTotal.Text = "Total"
        '
        'lblQuantsGrans
        '
        Me.lblQuantsGrans.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuantsGrans.Location = New System.Drawing.Point(7, 4)
        Me.lblQuantsGrans.Name = "lblQuantsGrans"
        Me.lblQuantsGrans.Size = New System.Drawing.Size(55, 12)
        Me.lblQuantsGrans.TabIndex = 130
        Me.lblQuantsGrans.Text = "-"
        Me.lblQuantsGrans.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQuantsPetits
        '
        Me.lblQuantsPetits.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuantsPetits.Location = New System.Drawing.Point(7, 25)
        Me.lblQuantsPetits.Name = "lblQuantsPetits"
        Me.lblQuantsPetits.Size = New System.Drawing.Size(55, 12)
        Me.lblQuantsPetits.TabIndex = 131
        Me.lblQuantsPetits.Text = "-"
        Me.lblQuantsPetits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQuants
        '
        Me.lblQuants.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQuants.Location = New System.Drawing.Point(7, 44)
        Me.lblQuants.Name = "lblQuants"
        Me.lblQuants.Size = New System.Drawing.Size(55, 12)
        Me.lblQuants.TabIndex = 132
        Me.lblQuants.Text = "-"
        Me.lblQuants.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.txtTotalGrans)
        Me.Panel1.Controls.Add(Me.lblQuants)
        Me.Panel1.Controls.Add(Me.txtTotalPetits)
        Me.Panel1.Controls.Add(Me.lblQuantsPetits)
        Me.Panel1.Controls.Add(Me.txtTotal)
        Me.Panel1.Controls.Add(Me.lblQuantsGrans)
        Me.Panel1.Controls.Add(Me.lblGrans)
        Me.Panel1.Controls.Add(Me.lblTotal)
        Me.Panel1.Controls.Add(Me.lblPetits)
        Me.Panel1.Location = New System.Drawing.Point(292, 584)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(244, 62)
        Me.Panel1.TabIndex = 133
        '
        'grpExportar
        '
        Me.grpExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpExportar.Controls.Add(Me.txtTelefon)
        Me.grpExportar.Controls.Add(Me.Label5)
        Me.grpExportar.Controls.Add(Me.txtPersona)
        Me.grpExportar.Controls.Add(Me.btnExportar)
        Me.grpExportar.Controls.Add(Me.Label4)
        Me.grpExportar.Location = New System.Drawing.Point(542, 578)
        Me.grpExportar.Name = "grpExportar"
        Me.grpExportar.Size = New System.Drawing.Size(287, 83)
        Me.grpExportar.TabIndex = 134
        Me.grpExportar.TabStop = False
        Me.grpExportar.Tag = "1039.201"
        Me.grpExportar.Text = "Exportar arxiu 347"
        '
        'txtTelefon
        '
        Me.txtTelefon.Location = New System.Drawing.Point(113, 57)
        Me.txtTelefon.MaxLength = 9
        Me.txtTelefon.Name = "txtTelefon"
        Me.txtTelefon.Size = New System.Drawing.Size(84, 20)
        Me.txtTelefon.TabIndex = 134
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 133
        Me.Label5.Tag = "1075.076"
        Me.Label5.Text = "telèfon de contacte"
        '
        'txtPersona
        '
        Me.txtPersona.Location = New System.Drawing.Point(11, 32)
        Me.txtPersona.MaxLength = 40
        Me.txtPersona.Name = "txtPersona"
        Me.txtPersona.Size = New System.Drawing.Size(271, 20)
        Me.txtPersona.TabIndex = 132
        '
        'btnExportar
        '
        Me.btnExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportar.BackColor = System.Drawing.Color.Aquamarine
        Me.btnExportar.Location = New System.Drawing.Point(215, 9)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(66, 21)
        Me.btnExportar.TabIndex = 131
        Me.btnExportar.Tag = "5.011"
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportar.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Tag = "1075.076"
        Me.Label4.Text = "persona de contacte (Cogn.1 Cogn2 Nom)"
        '
        'frmResum347
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.grpExportar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BN_DGV)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.grpCarta)
        Me.Controls.Add(Me.grpImpressio)
        Me.Controls.Add(Me.grpOrdenar)
        Me.Controls.Add(Me.grpComptes)
        Me.Controls.Add(Me.lblProces)
        Me.Controls.Add(Me.btnContinuar)
        Me.Controls.Add(Me.grpOrigen)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 700)
        Me.Name = "frmResum347"
        Me.Tag = "1039"
        Me.Text = "Resum d'operacions amb tercers (model 347)"
        Me.grpOrigen.ResumeLayout(False)
        Me.grpOrigen.PerformLayout()
        Me.grpSeleccio.ResumeLayout(False)
        Me.grpSeleccio.PerformLayout()
        Me.grpComptes.ResumeLayout(False)
        Me.grpOrdenar.ResumeLayout(False)
        Me.grpOrdenar.PerformLayout()
        Me.grpImpressio.ResumeLayout(False)
        Me.grpImpressio.PerformLayout()
        Me.grpCarta.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BN_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BN_DGV.ResumeLayout(False)
        Me.BN_DGV.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.BS_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpExportar.ResumeLayout(False)
        Me.grpExportar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
